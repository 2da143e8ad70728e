' Asks for a new project name and accepts it only when the project lookup returns zero for that
' name. On load, the form applies its language texts, creates the project helper from the
' inherited disco, and puts focus on the name box. The accept button closes the dialog with Yes.
' The other button closes it with No.
Imports System.Windows.Forms
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion.Elemento

Public Class frmProyectoNom
    Inherits belvovia.controles.frmBase
    Private modProyecto As clsProyecto
    Protected idiomaForm As clsIdiomas
    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        idiomaForm = New clsIdiomas(idioma, Me.Name)
        CargarIdiomas()
        ' The click handler uses modProyecto, so it has to be created here on load, before the
        ' user can press the accept button.
        modProyecto = New clsProyecto(disco)
        txtNombre.Focus()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' Setting DialogResult on a modal form closes it, and the caller receives Yes.
            If modProyecto.buscaProyecto(txtNombre.Text.Trim()) = 0 Then
                Me.DialogResult = Windows.Forms.DialogResult.Yes
            Else
                txtNombre.Focus()
                ' The error is thrown inside the Try, so a taken name goes through the same Catch
                ' as any failure: the form stays open with the message shown and focus on the name
                ' box.
                Throw New Exception(SacaError("203", textosTB))
            End If
        Catch ex As System.Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub btnLimpia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimpia.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            ' The title is copied after revisaIdioma, so it shows the translated text.
            Me.Text = miTitulo.Text
        Catch exc As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exc
            msgError(objError)
        End Try
    End Sub
End Class
