' Lets the user choose the interface language from a row of flag buttons and stores the chosen
' two-letter code in the shared superFrm.idioma before closing. On load, the flag buttons get
' their images first. Then a clsIdiomas is built for the current language and this form's name,
' and its listing is passed to revisaIdioma to set the control texts. Each flag's botonON handler
' writes a fixed code and closes the form, so the choice is not returned but left in
' superFrm.idioma. Exceptions in either setup step go to msgError, tagged "Configurador".
Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos

Public Class frmIdioma

    ''' <summary>
    ''' Built once in Load from the language active at that moment; it is not rebuilt when a flag is
    ''' picked, so the texts here stay in the language that was current when the form opened.
    ''' </summary>
    Protected idiomaForm As clsIdiomas

    Private Sub frmInicio_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarBotones()
        Me.idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
        ' The padded title is set before CargarIdiomas runs, so the caption copied there shows
        ' whatever revisaIdioma leaves in miTitulo.
        Me.miTitulo.Text = "  " & "Idiomas" & " "
        Me.CargarIdiomas()
    End Sub

    Private Sub CargarIdiomas()
        Try
            ' Needs idiomaForm already constructed, which Load does just before calling this; any
            ' failure here, including a missing listing, ends up in the Catch below.
            revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' All eight flag handlers share this pattern: a fixed uppercase code, for example "DE",
    ''' replaces superFrm.idioma and the form closes at once.
    ''' </summary>
    Private Sub picDE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDE.botonON
        superFrm.idioma = "DE"
        Me.Close()
    End Sub

    Private Sub picES_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnES.botonON
        superFrm.idioma = "ES"
        Me.Close()
    End Sub

    Private Sub picEN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEN.botonON
        superFrm.idioma = "EN"
        Me.Close()
    End Sub

    Private Sub picFR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFR.botonON
        superFrm.idioma = "FR"
        Me.Close()
    End Sub

    Private Sub picIT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIT.botonON
        superFrm.idioma = "IT"
        Me.Close()
    End Sub

    Private Sub picHU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHU.botonON
        superFrm.idioma = "HU"
        Me.Close()
    End Sub

    Private Sub picNL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNL.botonON
        superFrm.idioma = "NL"
        Me.Close()
    End Sub

    Private Sub picPL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPL.botonON
        superFrm.idioma = "PL"
        Me.Close()
    End Sub

    Private Sub CargarBotones()
        Try
            ' One ImageList is cleared and refilled for each flag; its 54x33 image size matches
            ' the H and W given to every button.
            Dim Lista As New ImageList
            Lista.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
            Lista.ImageSize = New System.Drawing.Size(54, 33)
            Lista.TransparentColor = System.Drawing.Color.Transparent


            btnEN.H = 33
            btnEN.W = 54
            Lista.Images.Clear()
            ' The "_on" image is added first (index 0) and the plain one second (index 1), and
            ' every flag below follows the same order.
            Lista.Images.Add(lisPic.Images("inglaterra_on.gif"))
            Lista.Images.Add(lisPic.Images("inglaterra.gif"))
            btnEN.listaPic = Lista

            btnDE.H = 33
            btnDE.W = 54
            Lista.Images.Clear()
            Lista.Images.Add(lisPic.Images("alemania_on.gif"))
            Lista.Images.Add(lisPic.Images("alemania.gif"))
            btnDE.listaPic = Lista

            btnES.H = 33
            btnES.W = 54
            Lista.Images.Clear()
            Lista.Images.Add(lisPic.Images("españa_on.gif"))
            Lista.Images.Add(lisPic.Images("españa.gif"))
            btnES.listaPic = Lista

            btnFR.H = 33
            btnFR.W = 54
            Lista.Images.Clear()
            Lista.Images.Add(lisPic.Images("francia_on.gif"))
            Lista.Images.Add(lisPic.Images("francia.gif"))
            btnFR.listaPic = Lista

            btnIT.H = 33
            btnIT.W = 54
            Lista.Images.Clear()
            Lista.Images.Add(lisPic.Images("italia_on.gif"))
            Lista.Images.Add(lisPic.Images("italia.gif"))
            btnIT.listaPic = Lista

            btnHU.H = 33
            btnHU.W = 54
            Lista.Images.Clear()
            Lista.Images.Add(lisPic.Images("hungria_on.gif"))
            Lista.Images.Add(lisPic.Images("hungria.gif"))
            btnHU.listaPic = Lista

            btnNL.H = 33
            btnNL.W = 54
            Lista.Images.Clear()
            Lista.Images.Add(lisPic.Images("holanda_on.gif"))
            Lista.Images.Add(lisPic.Images("holanda.gif"))
            btnNL.listaPic = Lista

            btnPL.H = 33
            btnPL.W = 54
            Lista.Images.Clear()
            Lista.Images.Add(lisPic.Images("Polonia_on.gif"))
            Lista.Images.Add(lisPic.Images("Polonia.gif"))
            btnPL.listaPic = Lista

        Catch ex As Exception
            ' Uses the same "Configurador" annex as CargarIdiomas, so an image-setup failure is
            ' reported the same way as a translation failure.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
