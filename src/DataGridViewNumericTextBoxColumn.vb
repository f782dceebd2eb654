''' <summary>
''' A text column whose cells take only digits when typed into, a decimal point where
''' AllowDecimal is set and a minus sign where AllowMinus is set.
''' </summary>
Public Class DataGridViewNumericTextBoxColumn
    Inherits DataGridViewTextBoxColumn

    Public Property AllowDecimal As Boolean
    Public Property AllowMinus As Boolean

    Public Sub New()
        CellTemplate = New DataGridViewNumericTextBoxCell
    End Sub
End Class

Public Class DataGridViewNumericTextBoxCell
    Inherits DataGridViewTextBoxCell

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        ' The grid shares one editing box among its columns, so the filter is attached once and
        ' checks the column being edited.
        Dim box As Control = DataGridView.EditingControl
        RemoveHandler box.KeyPress, AddressOf NumericKeyPress
        AddHandler box.KeyPress, AddressOf NumericKeyPress
    End Sub

    Private Shared Sub NumericKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim grid As DataGridView = CType(sender, DataGridViewTextBoxEditingControl).EditingControlDataGridView
        Dim col As DataGridViewNumericTextBoxColumn = TryCast(grid.CurrentCell.OwningColumn, DataGridViewNumericTextBoxColumn)
        If col Is Nothing OrElse Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) Then Exit Sub
        If e.KeyChar = "." AndAlso col.AllowDecimal Then Exit Sub
        If e.KeyChar = "-" AndAlso col.AllowMinus Then Exit Sub
        e.Handled = True
    End Sub
End Class
