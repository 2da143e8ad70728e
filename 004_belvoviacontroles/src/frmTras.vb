''' <summary>
''' Form whose constructor only runs designer initialization.
''' </summary>
Public Class frmTras

    Public Sub New()

        InitializeComponent()

    End Sub

End Class
