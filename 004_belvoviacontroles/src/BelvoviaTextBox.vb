''' <summary>
''' Text box whose double-click selects all its text, or only what follows a leading "PIM:" prefix.
''' </summary>
Public Class BelvoviaTextBox
    Inherits TextBox
    Protected Overrides Sub OnDoubleClick(e As EventArgs)
        MyBase.OnDoubleClick(e)
        If Me.Text.StartsWith("PIM:") Then
            Me.Select(4, Me.Text.Length - 4)
        Else
            Me.SelectAll()
        End If

    End Sub


End Class
