Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos

''' <summary>
''' The settings of the local database (tbl_Configuracion): the network database, the language,
''' the print header and footer, mail and proxy. A new database takes effect at once through
''' disco; the language is the one the next start opens with.
''' </summary>
Public Class frmConfig
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Translations for this form's own name, built in frm_Load before revisaIdioma relabels the
    ''' controls, which is why the title is read from miTitulo only after that call.
    ''' </summary>
    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' Each name is both a parameter key of clsDatosGenerales and the suffix of a text box named
    ''' "txt" plus that name, so a new setting needs both a key and a matching box; load and save
    ''' walk the same list.
    ''' </summary>
    Private ReadOnly campos() As String = {"BaseDatos", "cabecera", "pie", "SMTPserver", "SMTPcta", "SMTPpass", "MAILcc", "RemiteCC", "PROXYserver", "PROXYport", "PROXYuser", "PROXYpass"}

    Public Sub New()
        MyBase.New(True)
        InitializeComponent()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            idiomaForm = New clsIdiomas(idioma, Me.Name)
            revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text

            Dim miD As New clsDatosGenerales(local)
            For Each campo As String In campos
                ' A parameter that is DBNull shows as an empty box, since DBNull's ToString gives
                ' an empty string; a missing box makes FormCtrlByName's result fail here and the
                ' message is shown by the catch below.
                FormCtrlByName("txt" & campo).Text = miD.getParametro(campo).ToString
            Next
            ' The stored language is upper-cased before it is matched against the combo's items.
            cmbIdioma.SelectedItem = miD.getIdioma.ToUpper
            ' IIf reads a null PROXY as False, so the box starts unchecked when the parameter was
            ' never saved.
            chkPROXY.Checked = CBool(IIf(IsDBNull(miD.getParametro("PROXY")), False, miD.getParametro("PROXY")))
            miD.cierraDatos()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub btnBuscaDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscaDB.Click
        Dim dlg As New OpenFileDialog
        ' The picker only offers files matching this pattern.
        dlg.Filter = "xFile.skc|xFile.skc"
        If dlg.ShowDialog = DialogResult.OK Then txtBaseDatos.Text = dlg.FileName
        dlg.Dispose()
    End Sub

    Private Sub btnAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAceptar.Click
        Try
            ' An empty box means no network database; anything else must name an existing file
            ' before any setting is written.
            Dim nuevaDB As String = txtBaseDatos.Text.Trim
            ' A network database must exist (message 931, as at the start).
            If nuevaDB <> "" AndAlso Not IO.File.Exists(nuevaDB) Then
                msgError(SacaError("931", textosTB))
                Exit Sub
            End If

            Dim miD As New clsDatosGenerales(local)
            For Each campo As String In campos
                ' Values are trimmed before they are stored, so stray spaces typed around a server
                ' or account are not saved.
                miD.setParametro(campo, FormCtrlByName("txt" & campo).Text.Trim)
            Next
            ' With no language picked, the stored language is left as it was.
            If cmbIdioma.SelectedItem IsNot Nothing Then miD.setParametro("Idioma", cmbIdioma.SelectedItem.ToString)
            miD.setParametro("PROXY", chkPROXY.Checked)
            ' disco is switched only after setDatos has written the settings, so a failing save
            ' keeps the database in use unchanged.
            miD.setDatos()
            miD.cierraDatos()

            ' An empty path falls back to the local database; a path that passed the check above
            ' becomes the active one at once.
            disco = IIf(nuevaDB = "", local, nuevaDB)
            ' Setting DialogResult closes the form when it is shown modally; an exception skips
            ' this line and the form stays open.
            Me.DialogResult = DialogResult.OK
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub btnCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelar.Click
        ' Nothing is written on cancel; disco and the stored settings stay as they were.
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
