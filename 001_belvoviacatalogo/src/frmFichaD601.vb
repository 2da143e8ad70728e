''' <summary>
''' Data sheet of an induction unit D601 row, opened from frmD601 (tsFicha), with the room picture
''' when the row has absorption data.
''' </summary>
Public Class frmFichaD601
    Inherits frmFichaUnidad

    Public Sub New(D601 As SelroLix.D601.D601DTO, grupo As String, img As Image)
        Me.New()
        Name = "frmFichaD601"
        miTitulo.Text = grupo
        miCodigo = D601.CODIGO
        miTexto = D601.TEXTO
        miImagen = img
        misValores = Valores(D601)
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub
End Class
