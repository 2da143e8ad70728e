''' <summary>
''' Shows a frmAvisoNw modally with the given message, title, button layout, icon and button texts,
''' disposes it, and returns the DialogResult it closed with.
''' </summary>
Public Class clsAvisoNw

    Public Shared Function miAviso(elMensaje As String, Optional titulo As String = "",
                                 Optional tipo As Integer = 0, Optional cartel As Integer = 0,
                                 Optional bTextos As String() = Nothing) As System.Windows.Forms.DialogResult
        Dim va As New frmAvisoNw(elMensaje, titulo, tipo, cartel, bTextos)
        va.ShowDialog()
        Dim resultado = va.DialogResult
        va.Dispose()
        Return resultado
    End Function

End Class
