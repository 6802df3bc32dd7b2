Namespace OblaLix
''' <summary>
''' Adds no members, so it draws and behaves exactly like DataGridViewColumnHeaderCell.
''' </summary>
Public Class DataGridViewCheckBoxHeaderCell
    Inherits DataGridViewColumnHeaderCell
End Class
End Namespace
