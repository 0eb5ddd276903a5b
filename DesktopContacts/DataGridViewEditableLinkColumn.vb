''' <summary>
''' A link column whose cells show the value as a link and can still be edited as text.
''' </summary>
Public Class DataGridViewEditableLinkColumn
    Inherits DataGridViewLinkColumn

    Public Sub New()
        MyBase.New()
        Me.CellTemplate = New DataGridViewEditableLinkCell
    End Sub
End Class

''' <summary>
''' A link cell edited in a text box, entering edit mode on the same keys as a text box cell.
''' </summary>
Public Class DataGridViewEditableLinkCell
    Inherits DataGridViewLinkCell

    Private Shared textCell As New DataGridViewTextBoxCell

    Public Overrides ReadOnly Property EditType() As Type
        Get
            Return GetType(DataGridViewTextBoxEditingControl)
        End Get
    End Property

    Public Overrides Function KeyEntersEditMode(ByVal e As KeyEventArgs) As Boolean
        Return textCell.KeyEntersEditMode(e)
    End Function

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        DataGridView.EditingControl.Text = CStr(initialFormattedValue)
    End Sub

    ''' <summary>
    ''' Hides the text box when the grid leaves it in place after the edit, as Mono's does.
    ''' </summary>
    Public Overrides Sub DetachEditingControl()
        MyBase.DetachEditingControl()
        Dim editor As Control = DataGridView.EditingControl
        If editor IsNot Nothing AndAlso editor.Parent Is DataGridView Then editor.Hide()
    End Sub
End Class
