''' <summary>
''' Data sheet of a slim cassette (CULTRASL) row, opened from frmCULTRASL (tsFicha).
''' </summary>
Public Class frmFichaCULTRASL
    Inherits frmFichaUnidad

    Public Sub New(CSL As SelroLix.CULTRASL.CULTRASLDTO, grupo As String)
        Me.New()
        Name = "frmFichaCULTRASL"
        miTitulo.Text = grupo
        miCodigo = CSL.CODIGO
        miTexto = CSL.TEXTO
        misValores = Valores(CSL)
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub
End Class
