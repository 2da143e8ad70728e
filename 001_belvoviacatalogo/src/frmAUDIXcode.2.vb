Option Compare Text
Imports belvovia.controles
Imports belvovia.datos.Excepcion

' The handlers of the Audix code dialog: it shows the Audix code and the diffuser code of the
' line, describes each as it is edited and writes both back on OK.
Partial Public Class frmAUDIXcode

    Private _familiaDif As String = ""

    Private Sub frmAUDIXcode_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            btnExit.CausesValidation = False
            Me.Name = "frmAUDIXcode"
            iModel.Idioma = _idioma
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
            If IsNothing(_product) Then
                Me.Close()
                Exit Sub
            End If
            ' Only the panel of the line's diffuser is shown beside the Audix panel. DIFUSOR holds the
            ' diffuser's number (e.g. 68); its family is the first segment of its code (ADSXW-1-...).
            _familiaDif = _product.CODIGO_DIFUSOR.ToString.Split("-"c)(0)
            pnCodeAudix.Visible = True
            pnCodeADSA.Visible = _familiaDif = "ADSA"
            pnCodeADSC.Visible = _familiaDif = "ADSC"
            pnCodeADSX.Visible = _familiaDif = "ADSX"
            pnCodeADSXW.Visible = _familiaDif = "ADSXW"
            _codigoOld = _product.CODIGO
            _codigoOldDif = _product.CODIGO_DIFUSOR
            xCodeAudix.Text = _product.CODIGO
            xCodeDif.Text = _product.CODIGO_DIFUSOR
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AUDIX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub frmAUDIXcode_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        xCodeAudix.Focus()
        xCodeAudix.SelectAll()
    End Sub

    Private Sub xCodeAudix_TextChanged(sender As Object, e As EventArgs) Handles xCodeAudix.TextChanged
        _codigo = xCodeAudix.Text.Trim
        Try
            xDescripcionAudix.Text = iModel.DescripcionAudix(_codigo)
        Catch ex As Exception
            xDescripcionAudix.Text = ""
        End Try
    End Sub

    Private Sub xCodeDif_TextChanged(sender As Object, e As EventArgs) Handles xCodeDif.TextChanged
        _codigoDif = xCodeDif.Text.Trim
        Try
            Select Case _familiaDif
                Case "ADSA" : xDescripcionDif.Text = iModel.DescripcionADSA(_codigoDif)
                Case "ADSC" : xDescripcionDif.Text = iModel.DescripcionADSC(_codigoDif)
                Case "ADSX" : xDescripcionDif.Text = iModel.DescripcionADSX(_codigoDif)
                Case "ADSXW" : xDescripcionDif.Text = iModel.DescripcionADSXW(_codigoDif)
                Case Else : xDescripcionDif.Text = ""
            End Select
        Catch ex As Exception
            xDescripcionDif.Text = ""
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        estado = False
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If xDescripcionAudix.Text = "" Then Exit Sub
        _product.CODIGO = _codigo
        _product.TEXTO = xDescripcionAudix.Text
        _product.CODIGO_DIFUSOR = _codigoDif
        _product.TEXTO_DIFUSOR = xDescripcionDif.Text
        estado = True
        Me.Close()
    End Sub
End Class
