''' <summary>
''' Data sheet of a duct unit (NBS) row, opened from frmNBS (tsFicha).
''' </summary>
Public Class frmFichaNBS
    Inherits frmFichaUnidad

    Public Sub New(NBS As SelroLix.NBS.DTOs.NBSDTO, grupo As String, curvas As List(Of SelroLix.NBS.DTOs.NBSDTO))
        Me.New()
        Name = "frmFichaNBS"
        miTitulo.Text = grupo
        miCodigo = NBS.CODIGO
        miTexto = NBS.TEXTO
        misValores = Valores(NBS)
        ' One line per fan speed of the same model (no list without the curve option).
        If curvas Is Nothing Then curvas = New List(Of SelroLix.NBS.DTOs.NBSDTO)
        For Each c In curvas
            misValores.Add(New KeyValuePair(Of String, String)(String.Format("V={0} Vzu={1}", c.VELOCIDAD, c.VZU), String.Format("Ps={0:#0} LWA={1:#0}", c.PS, c.LWA)))
        Next
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub
End Class
