' On load, fills the selection combos (standard ones first, then orientation, insulation and
' interior-wall ones), sets two tab captions and resets the form.
Partial Public Class frmCarga
    Inherits controles.frmBaseA

#Region " DIVISION DE VENTANAS "
#End Region

#Region " FORM EVENTS "

    Private Sub frmKuelast_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        inicia()
        ' This is resetea's second run, since inicia already ends by calling it.
        resetea()
    End Sub
#End Region

#Region " INICIALIZA FORM"
    Sub inicia()

        'CARGAS ESTANDAR
        IniCmbZonas()
        IniCmbTipo()
        IniCmbTechos()
        IniCmbSuelos()
        IniCmbMuros()
        IniCmbAcristalado()

        'CARGAS EXACTRAS
        inicmbOrienta()
        inicmbAisla()
        inicmbInnen()

        ' vbCrLf splits the caption over two lines.
        TabOrientaG.Text = "Himmelsrichtung " & vbCrLf & "und Innenwände "
        TabOrientaD.Text = "Wände "

        resetea()
    End Sub

#End Region

End Class
