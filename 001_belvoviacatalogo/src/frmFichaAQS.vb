''' <summary>
''' Data sheet of a fan coil (AQS) row, opened from frmAQS (tsFicha).
''' </summary>
Public Class frmFichaAQS
    Inherits frmFichaUnidad

    Public Sub New(AQS As SelroLix.AQS.AquarisDTO, grupo As String, configuracion As String, curvas As List(Of SelroLix.AQS.AquarisDTO))
        Me.New()
        Name = "frmFichaAQS"
        miTitulo.Text = grupo
        miCodigo = AQS.CODIGO
        miTexto = AQS.TEXTO
        misValores = Valores(AQS)
        If Not String.IsNullOrEmpty(configuracion) Then misValores.Insert(0, New KeyValuePair(Of String, String)("CONFIGURACION", configuracion))
        ' One line per fan speed of the same model, as calculated (no list without the curve option).
        If curvas Is Nothing Then curvas = New List(Of SelroLix.AQS.AquarisDTO)
        For Each c In curvas
            misValores.Add(New KeyValuePair(Of String, String)(String.Format("V={0} Vzu={1}", c.VELOCIDAD, c.VZU), String.Format("QT_K={0:#0.00} QT_H={1:#0.00} LWA={2:#0}", c.QT_K, c.QT_H, c.LWA)))
        Next
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub
End Class
