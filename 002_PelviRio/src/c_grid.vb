' Builds DataGridView columns bound to a data-source property by name, for grids whose columns are
' set up in code. Each factory sets the bound property and the header text.
Imports System.Windows.Forms

Public Class c_grid
    Public Shared Function dgvCol(Data As String, Header As String, Format As String) As DataGridViewTextBoxColumn

        Dim dgvTextBox As DataGridViewTextBoxColumn

        dgvTextBox = New DataGridViewTextBoxColumn
        dgvTextBox.DataPropertyName = Data
        dgvTextBox.HeaderText = Header
        ' A non-empty format such as "N2" also right-aligns the cells, and an empty one leaves the
        ' default style.
        If Format <> "" Then
            dgvTextBox.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvTextBox.DefaultCellStyle.Format = Format
        End If
        Return dgvTextBox
    End Function

    Public Shared Function dgvChbCol(Data As String, Header As String, Format As String) As DataGridViewCheckBoxColumn

        Dim dgvCheckBox As DataGridViewCheckBoxColumn
        dgvCheckBox = New DataGridViewCheckBoxColumn
        dgvCheckBox.DataPropertyName = Data
        dgvCheckBox.HeaderText = Header

        ' Each cell in this column is created as a check-box cell.
        dgvCheckBox.CellTemplate = New DataGridViewCheckBoxCell

        If Format <> "" Then
            dgvCheckBox.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvCheckBox.DefaultCellStyle.Format = Format
        End If
        Return dgvCheckBox
    End Function

End Class
