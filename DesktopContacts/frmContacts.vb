' Keeps a contacts table in a grid on a sliding form, loading it from an XML file in the user's
' local application data folder and writing it back. Cell edits and row adds or removes set
' boolSave and enable Timer1, whose tick writes the file. Closing the form writes it at once. The
' visible row count sets the slide-out height, capped at the primary screen's height minus 300,
' and the slide speed. A combo box and a text box build a prefix LIKE filter on the table's
' default view, escaping the typed text first.
Imports System.Xml

''' <summary>
''' Implements a data grid view contacts system
''' </summary>
Public Class frmContacts
    Inherits DesktopContactsBaseForms.ShadeForm
    ''' <summary>
    ''' Set by edits and row changes and cleared after each write, so a tick writes only when
    ''' something changed.
    ''' </summary>
    Private boolSave As Boolean = False
    Private boolCancelText As Boolean = False
    ''' <summary>
    ''' Stays False until Load has bound and sorted the grid, so the row events raised during
    ''' binding neither resize the form nor schedule a save.
    ''' </summary>
    Private boolLoaded As Boolean = False
    ''' <summary>
    ''' The file holds the schema and the rows; if it is missing, Load leaves the table as it is.
    ''' </summary>
    Private strPath As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\contacts.xml"
    Private myScreen As Screen
    Private boolClose As Boolean = False
    Private editColumn As Integer
    Private editRow As Integer

    Public Property MouseOnTab() As Boolean
        Get
            Return MyBase.MouseOnTab()
        End Get
        Set(ByVal Value As Boolean)
            MyBase.MouseOnTab() = Value
        End Set
    End Property


    Private Sub frmContacts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clearing the flag stops a pending timer tick from writing the file again after this
        ' direct write.
        boolSave = False
        ' The schema is written too, so that an empty list loads again.
        dtContacts.WriteXml(strPath, XmlWriteMode.WriteSchema)
        MyBase.Form1_FormClosing(sender, e)
    End Sub


    Private Sub frmContacts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        dgContacts.Width = Me.Width
        NewHeight = 44

        If IO.File.Exists(strPath) Then
            ' The schema is read before the data so the file's column definitions are in place
            ' before its rows are loaded.
            dtContacts.ReadXmlSchema(strPath)
            dtContacts.ReadXml(strPath)
        End If

        dgContacts.DataBindings.DefaultDataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
        dgContacts.DataSource = dtContacts.DefaultView
        
        'check to make sure that the height doesn't go off the screen when sliding out
        If (dtContacts.Rows.Count * 22) + 30 < Screen.AllScreens(0).Bounds.Height - 300 Then
            NewHeight += (dtContacts.Rows.Count * 22) + 30
        Else
            NewHeight = Screen.AllScreens(0).Bounds.Height - 300
        End If

        'if the height is too short to give a small speed
        If NewHeight / 66 > 4 Then
            PixelsPerMillisecond = (NewHeight / 66)
        Else
            PixelsPerMillisecond = 4
        End If

        ' Sorting needs the binding above to exist and a LastName column in the loaded table.
        dgContacts.Sort(dgContacts.Columns("LastName"), System.ComponentModel.ListSortDirection.Ascending)
        ' Set only after binding and sorting, so later row events are treated as user changes.
        boolLoaded = True
        MyBase.Form1_Load(sender, e)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Both flags are needed: boolLoaded blocks any write before the table has been read from
        ' disk.
        If boolSave = True And boolLoaded = True Then
            dtContacts.WriteXml(strPath, XmlWriteMode.WriteSchema)
            boolSave = False
        End If
    End Sub

    Private Sub dgContacts_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgContacts.CellContentClick
        ' The column is matched by header text, but the address is read from the bound row's
        ' EmailAddress field rather than from the clicked cell.
        If dgContacts.Columns(e.ColumnIndex).HeaderText = "Email" Then
            Try
                Dim dr As DataRowView = CType(dgContacts.Rows(e.RowIndex).DataBoundItem, DataRowView)
                Dim strEmail As String = dr("EmailAddress")
                Dim strMailTo As String = "mailto:" + strEmail

                ' Opens the system's handler for mailto links. Any exception is dropped, so a bad
                ' address or a header click does nothing.
                System.Diagnostics.Process.Start(strMailTo)

            Catch ex As System.Exception
            End Try
        End If
    End Sub

    Private Sub dgContacts_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgContacts.CellValueChanged
        Me.Timer1.Enabled = True
        boolSave = True
    End Sub

    Private Sub dgContacts_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgContacts.MouseEnter
        MyBase.Form1_MouseEntered(sender, e)
    End Sub
    Private Sub dgContacts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgContacts.MouseLeave
        ' The grid's MouseLeave also fires when the pointer moves onto another control inside the
        ' form, so the base leave handler runs only when the cursor is outside the form's bounds
        ' and not on the tab.
        Dim mousePos As Point = Cursor.Position
        If mousePos.X < Me.Left OrElse _
           mousePos.X > Me.Right OrElse _
           mousePos.Y < Me.Top OrElse _
           mousePos.Y > Me.Bottom Then
            If Not Me.MouseOnTab Then MyBase.Form1_MouseLeave(sender, e)
        End If

    End Sub

    Private Sub dgContacts_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgContacts.RowsAdded
        If boolLoaded = True Then
            'make sure you change the view height based on the number of rows.
            If ((dtContacts.DefaultView.Count * 22) + 72) < Screen.AllScreens(0).Bounds.Height - 300 Then
                NewHeight = (dtContacts.DefaultView.Count * 22) + 72
            Else
                NewHeight = Screen.AllScreens(0).Bounds.Height - 300
            End If

            If (NewHeight / 66) > 4 Then
                PixelsPerMillisecond = (NewHeight / 66)
            Else
                PixelsPerMillisecond = 4
            End If

            ' The filter handlers call this method with Nothing to recompute the height; in that
            ' case no row is selected.
            If e IsNot Nothing Then dgContacts.Rows(e.RowIndex).Selected = True


            Timer1.Enabled = True
            boolSave = True
        End If
    End Sub

    Private Sub dgContacts_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgContacts.RowsRemoved
        If boolLoaded = True Then
            'make sure you change the view height based on the number of rows.
            If ((dtContacts.DefaultView.Count * 22) + 72) < Screen.AllScreens(0).Bounds.Height - 300 Then
                NewHeight = (dtContacts.DefaultView.Count * 22) + 72
            Else
                NewHeight = Screen.AllScreens(0).Bounds.Height - 300
            End If

            If (NewHeight / 66) > 4 Then
                PixelsPerMillisecond = (NewHeight / 66)
            Else
                PixelsPerMillisecond = 4
            End If

            If NewHeight < 72 Then NewHeight = 72

            Timer1.Enabled = True
            boolSave = True
        End If
    End Sub

    Private Sub frmContacts_Resized(ByRef sender As Object) Handles Me.Resized
        ' The grid fills the form except for 30 pixels.
        dgContacts.Height = Me.Height - 30
    End Sub
  
    Private Sub Panel1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseEnter
        ' The panel forwards its mouse events as if they came from the grid, so the same leave
        ' test applies.
        dgContacts_MouseEnter(dgContacts, Nothing)
    End Sub
  
    Private Sub Panel1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.MouseLeave
        dgContacts_MouseLeave(dgContacts, Nothing)
    End Sub

    ''' <summary>
    ''' Brackets make the LIKE wildcards and brackets literal, and a single quote is doubled to stay
    ''' inside the string literal. For example, O'Br%n becomes O''Br[%]n.
    ''' </summary>
    Private Function EscapeFilterText(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder()
        For Each ch As Char In text
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString()
    End Function

    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFilter.SelectedIndexChanged
        ' With None chosen the filter is cleared and the height recomputed. The branch below then
        ' matches no field name, so the filter stays cleared.
        If cmbFilter.Text = "None" Then
            dtContacts.DefaultView.RowFilter = ""
            dgContacts_RowsAdded(dgContacts, Nothing)
        End If

        If txtFilterText.Text.Trim <> "" Then
            If cmbFilter.Text = "First Name" Then
                ' The trailing % turns the typed text into a starts-with match on the chosen
                ' field.
                dtContacts.DefaultView.RowFilter = "FirstName LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            ElseIf cmbFilter.Text = "Last Name" Then
                dtContacts.DefaultView.RowFilter = "LastName LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            ElseIf cmbFilter.Text = "Phone #" Then
                dtContacts.DefaultView.RowFilter = "PhoneNumber LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            ElseIf cmbFilter.Text = "Email" Then
                dtContacts.DefaultView.RowFilter = "EmailAddress LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            End If
            dgContacts.Refresh()
        End If
    End Sub

    Private Sub txtFilterText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFilterText.TextChanged
        If txtFilterText.Text.Trim <> "" AndAlso cmbFilter.Text <> "None" Then
            If cmbFilter.Text = "First Name" Then
                dtContacts.DefaultView.RowFilter = "FirstName LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            ElseIf cmbFilter.Text = "Last Name" Then
                dtContacts.DefaultView.RowFilter = "LastName LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            ElseIf cmbFilter.Text = "Phone #" Then
                dtContacts.DefaultView.RowFilter = "PhoneNumber LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            ElseIf cmbFilter.Text = "Email" Then
                dtContacts.DefaultView.RowFilter = "EmailAddress LIKE '" + EscapeFilterText(txtFilterText.Text) + "%'"
            End If
            dgContacts.Refresh()
        Else
            ' Empty text or None clears the filter, and the height is recomputed for the full
            ' list.
            dtContacts.DefaultView.RowFilter = ""
            dgContacts_RowsAdded(dgContacts, Nothing)
        End If
    End Sub
End Class
