''' <summary>
''' Data sheet of an induction unit (DISA family) result row, opened from frmDisa (tsFicha), with
''' the room picture when there is one.
''' </summary>
Public Class frmFichaDISA
    Inherits frmFichaUnidad

    Public Sub New(fila As DataRow, modelo As String, img As Image)
        Me.New()
        Name = "frmFichaDISA"
        miTitulo.Text = modelo
        miCodigo = If(fila.Table.Columns.Contains("CODIGO"), fila("CODIGO").ToString, modelo)
        miTexto = If(fila.Table.Columns.Contains("TEXTO"), fila("TEXTO").ToString, "")
        miImagen = img
        misValores = Valores(fila)
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub
End Class
