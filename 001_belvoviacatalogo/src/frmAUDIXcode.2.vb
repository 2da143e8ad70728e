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
            ' The designer leaves the diffuser panels scattered over the Audix one; the shown panel
            ' goes under the diffuser code, beside the Audix panel.
            For Each pn In {pnCodeADSA, pnCodeADSC, pnCodeADSX, pnCodeADSXW}
                pn.Location = New Point(xCodeDif.Left, pnCodeAudix.Top)
            Next
            _codigoOld = _product.CODIGO
            _codigoOldDif = _product.CODIGO_DIFUSOR
            xCodeAudix.Text = _product.CODIGO
            xCodeDif.Text = _product.CODIGO_DIFUSOR
            empieza(combosAudix, _product.CODIGO, "Audix")
            If combosDif.Length > 0 Then empieza(combosDif, _product.CODIGO_DIFUSOR, _familiaDif)
            ' Handlers go on only after every combo is filled; from then on a changed choice
            ' rebuilds the code that OK hands back.
            For Each c In combosAudix.Concat(combosDif)
                AddHandler c.SelectedValueChanged, AddressOf cmb_SelectedIndexChanged
            Next
            cmb_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "AUDIX"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' The boxes of the Audix code, in the order of its segments.
    ''' </summary>
    Private Function combosAudix() As FlatComboBox()
        Return {cmbTIPO, cmbAISLAMIENTOCLASE, cmbDIFUSOR, cmbAIRE, cmblALTURA, cmbLARGO, cmbFIJACION,
                cmbMATERIAL, cmbCOMPUERTA, cmbJUNTA, cmbEXTENSION, cmbMONTAJE, cmbTAPA}
    End Function

    ''' <summary>
    ''' The boxes of the diffuser code of the line's family, in the order of its segments.
    ''' </summary>
    Private Function combosDif() As FlatComboBox()
        Select Case _familiaDif
            Case "ADSA" : Return {cmbTIPOADSA, cmbEJECUCIONADSA, cmbAIREADSA, cmbLONGITUDADSA, cmbALTURAADSA,
                                  cmbLINEAADSA, cmbMATERIALADSA, cmbPINTURAADSA, cmbCOLORBOQUILLAADSA, cmbFIJACIONADSA}
            Case "ADSC" : Return {cmbTIPOADSC, cmbEJECUCIONADSC, cmbAIREADSC, cmbMARCOPERFILADSC, cmbMARCOSUPADSC,
                                  cmbLAMACOLORADSC, cmbLAMAPOSADSC, cmbLINEAADSC, cmbLARGOADSC, cmbFIJACIONADSC}
            Case "ADSX" : Return {cmbTIPOADSX, cmbEJECUCIONADSX, cmbAIREADSX, cmbMARCOPERFILADSX, cmbMARCOSUPADSX,
                                  cmbLAMACOLORADSX, cmbLAMAPOSADSX, cmbLINEAADSX, cmbLARGOADSX, cmbFIJACIONADSX}
            Case "ADSXW" : Return {cmbTIPOADSXW, cmbEJECUCIONADSXW, cmbAIREADSXW, cmbMARCOPERFILADSXW, cmbMARCOSUPADSXW,
                                   cmbLAMACOLORADSXW, cmbLAMAPOSADSXW, cmbLINEAADSXW, cmbLARGOADSXW, cmbFIJACIONADSXW}
        End Select
        Return {}
    End Function

    ''' <summary>
    ''' The text variable of each box, in the order of the segments of its code.
    ''' </summary>
    Private Function variables(familia As String) As String()
        Select Case familia
            Case "Audix" : Return {"TIPO", "AISLAMIENTOCLASE", "DIFUSOR", "AIRE", "ALTURA", "LARGO", "FIJACION", "MATERIAL",
                                   "COMPUERTA", "JUNTA", "EXTENSION", "MONTAJE", "TAPA"}
            Case "ADSA" : Return {"TIPO", "EJECUCION", "AIRE", "LONGITUD", "ALTURA", "LINEA", "MATERIAL", "PINTURA", "COLORBOQUILLA", "FIJACION"}
        End Select
        Return {"TIPO", "EJECUCION", "AIRE", "MARCOPERFIL", "MARCOSUPERFICIE", "LAMACOLOR", "LAMAPOS", "LINEA", "LARGO", "FIJACION"}
    End Function

    ''' <summary>
    ''' Each box offers the options of its variable in the family's text data (TorraTec's
    ''' [familia]Textos.xml), with the segment of the saved code chosen; a segment the data holds
    ''' no option for (a size) is its own only item.
    ''' </summary>
    Private Sub empieza(combos As FlatComboBox(), codigo As String, familia As String)
        Dim segmentos As String() = codigo.Trim.Split("-"c)
        Dim vars As String() = variables(familia)
        Dim textos As XElement
        Using s = GetType(TorraTec.Audix.Services.Audix).Assembly.GetManifestResourceStream("TorraTec." & familia & "Textos.xml")
            textos = XDocument.Load(s).Root
        End Using
        For i As Integer = 0 To combos.Length - 1
            Dim opciones = (From t In textos.Elements Where t.Element("Var").Value = vars(i) AndAlso t.Element("Opc").Value <> "--"
                            Select t.Element("Opc").Value).Distinct.ToList
            If Not opciones.Contains(segmentos(i)) Then opciones.Insert(0, segmentos(i))
            IniCombo(combos(i), opciones.Select(Function(o) New comun.cmbItems(o, "")).ToList, segmentos(i))
        Next
    End Sub

    Private Function codigoOn(combos As FlatComboBox()) As String
        Return String.Join("-", combos.Select(Function(c) Convert.ToString(c.SelectedValue)))
    End Function

    Private Sub cmb_SelectedIndexChanged(sender As Object, e As EventArgs)
        xCodeAudix.Text = codigoOn(combosAudix)
        If combosDif.Length > 0 Then xCodeDif.Text = codigoOn(combosDif)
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
