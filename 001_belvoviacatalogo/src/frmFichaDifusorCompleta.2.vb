' Fills a product detail form for one air diffuser from the row in miDif, choosing the title,
' picture and visible data fields by the family code in miFam. Cargamodelo is the entry point: it
' sets the title and image, copies the text fields, shows each numeric field only when its value
' is non-zero, and calls Oktaven when all eight octave-band values are positive. BuscaImg and
' BuscaImagen apply the same mapping from a product key to a resource name, and
' GetProductImageResourceName repeats Cargamodelo's image branches but returns only that name.
' Option Compare Text makes = and Select Case comparisons case-insensitive, but not Contains.
Option Compare Text

Imports belvovia.catalogo.clases
Imports belvovia.datos

Partial Public Class frmFichaDifusorCompleta
    Inherits controles.frmBaseA
#Region "Declaraciones"

#End Region
#Region "Metodos Carga Formulario"
    ''' <summary>
    ''' Must run after miFam and miDif are set. It ends by calling pintaVena, so every field is
    ''' filled before that call.
    ''' </summary>
    Public Sub Cargamodelo()
        ' Only the first matching Case runs. A family in no Case leaves miTitulo unchanged, and
        ' LWD is the only family whose title comes from miDic instead of IdiomaObj.
        Select Case miFam
            Case "DQJ", "DQJSL", "DQJSLC", "DO", "DQF", "DHV", "DQJSL", "DQJSLC", "DQJAR", "DHV", "DHF", "DQJF"
                miTitulo.Text = IdiomaObj("tDQJ", idiomaForm.getListadoDT)
            Case "PIL"
                miTitulo.Text = IdiomaObj("tPIL", idiomaForm.getListadoDT)
            Case "DBB", "4DE", "4DF", "IKA", "ABLA", "ZMD", "IDA", "DAV", "DAV-F", "IGA", "CDD"
                miTitulo.Text = IdiomaObj("tDBB", idiomaForm.getListadoDT)
            Case "DSA"
                miTitulo.Text = IdiomaObj("tDSA", idiomaForm.getListadoDT)
            Case "DSCL", "DSCXL", "DSCXLS", "DSCPL", "DSCU", "DSCP", "DSC", "DSX", "DSXL", "DSXW"
                miTitulo.Text = IdiomaObj("tDSX", idiomaForm.getListadoDT)
            Case "PUSH"
                miTitulo.Text = IdiomaObj("tQLL", idiomaForm.getListadoDT)
            Case "SARQP"
                miTitulo.Text = IdiomaObj("tSARSQ", idiomaForm.getListadoDT)
            Case "TVO"
                miTitulo.Text = IdiomaObj("tTVSV", idiomaForm.getListadoDT)
            Case "WDA"
                miTitulo.Text = IdiomaObj("tWDA", idiomaForm.getListadoDT)
            Case "LWD"
                miTitulo.Text = miDic.trTex("tLWD")
        End Select

        ' The branch order matters. PIL, DO, STV, DSA and PUSH need an exact match in the array,
        ' while WDA and CDD match anywhere in miFam by substring. Example: family PIL with TIPO
        ' "PIL" and xEjecucion "A" builds "PIL-A", which BuscaImg turns into resource "PIL_A".
        If {"PIL", "DO"}.Contains(miFam) Then
            picProducto.Image = BuscaImg(String.Format("{0}-{1}", miDif.Item("TIPO"), miDif.Item("xEjecucion")))
        ElseIf {"STV"}.Contains(miFam) Then
            picProducto.Image = BuscaImg(String.Format("{0}{1}", miDif.Item("TIPO"), miDif.Item("AIRE")))
        ElseIf {"DSA", "PUSH"}.Contains(miFam) Then
            picProducto.Image = BuscaImg(miDif.Item("xTipo").ToString.Trim)
        ElseIf miFam.Contains("WDA") Then
            picProducto.Image = BuscaImg("WDA")
        ElseIf miFam.Contains("CDD") Then
            picProducto.Image = BuscaImg(String.Format("{0}-{1}-{2}", miDif.Item("TIPO"), miDif.Item("xTaladros"), miDif.Item("xEjecucion")))
        Else
            picProducto.Image = BuscaImg(miDif.Item("TIPO").ToString.Trim)
        End If

        txtProducto.Text = miDif.Item("CODIGO")
        txtDescripcion.Text = miDif.Item("TEXTO")

        txtDatosCalculo.Text = miDif.Item("DC_TEXTO")

        'asignacion de campos;
        Try
            txtSK.Text = ""
            txtDescripcionSK.Text = ""
            If Not String.IsNullOrEmpty(miDif.Item("SK_CODIGO").ToString) Then
                txtSK.Text = miDif.Item("SK_CODIGO")
                txtDescripcionSK.Text = miDif.Item("SK_TEXTO")
            End If
            If Not String.IsNullOrEmpty(miDif.Item("AK_CODIGO")) Then
                txtSK.Text = miDif.Item("AK_CODIGO")
                txtDescripcionSK.Text = miDif.Item("AK_TEXTO")
            End If
        Catch ex As Exception

        End Try

        If Not String.IsNullOrEmpty(miDif.Item("AIRE")) AndAlso miDif.Item("AIRE").ToString = "A" Then
            lblVzu.Text = "Vab"
        End If

        If listXY.Contains(miFam) Then
            lblX.Text = "x+y"
        End If

        ' Tests for a substring of the comma-joined text rather than an array match, so each of
        ' the four listed families matches.
        If "DSC,DSCP,DSCU,DSCPL".Contains(miFam) Then
            lblAtoH.Text = "Δt"
        End If

        'AQUI SE PINTAN LOS ITEMS ADICIONALES DE LAS TABLAS ADICIONALES
        Dim aItem As String() = {"lblX", "lblXU", "txtX", "legX"}
        Dim aItemY As String() = {"lblY", "lblYU", "txtY", "legY"}
        Dim aItemV As String() = {"lblVmax", "lblVmaxU", "txtVmax", "legVmax"}
        Dim aItemM As String() = {"lblVmit", "lblVmitU", "txtVmit", "legVmit"}
        Dim aItemSM As String() = {"lblVmax", "lblVmaxU", "txtVmaxSM", "legVmax"}
        Dim aItemAK As String() = {"lblAtoK", "lblAtKU", "txtAtK", "legATK"}
        Dim aItemxkr As String() = {"lblXkr", "lblXkrU", "txtXkr", "legXkr"}
        Dim aItemAth As String() = {"lblAtoH", "lblAtHU", "txtAtH", "legATH"}
        Dim aIteMYh As String() = {"lblYh", "lblYhU", "txtYh", "legYh"}
        Dim aItemI As String() = {"lblI", "txtI", "legI"}
        Dim aItemTv As String() = {"lblTv", "txtTv", "legTv"}
        Dim aItemEH As String() = {"lblEH", "lblEHU", "txtEH", "legEH"}
        Dim aItemXa As String() = {"lblXa", "lblXaU", "txtXa", "legXa"}


        ' VZU, LWA and APT are converted with CInt, which rounds, and they never call saCam. A
        ' non-numeric or zero value leaves the text box as it was. Example: VZU 12345 is shown as
        ' "12,345" with the current culture's group separator.
        If IsNumeric(miDif.Item("VZU")) Then
            If CInt(miDif.Item("VZU")) <> 0 Then
                txtVzu.Text = Format(CInt(miDif.Item("VZU").ToString), "#,##0")
            End If
        End If
        If IsNumeric(miDif.Item("LWA")) Then
            If Not CInt(miDif.Item("LWA")) = 0 Then
                txtLwa.Text = Format(CInt(miDif.Item("LWA").ToString), "#0")
            End If
        End If
        If IsNumeric(miDif.Item("APT")) Then
            If Not CInt(miDif.Item("APT")) = 0 Then
                txtApt.Text = Format(CInt(miDif.Item("APT").ToString), "#0")
            End If
        End If
        ' The remaining blocks follow one pattern. IsNumeric guards the conversion, and only a
        ' non-zero value turns on its group and fills the box. Example: X = 3.456 is shown as
        ' "3.46" with "#0.00", while the "#0.0" fields would show "3.5".
        If IsNumeric(miDif.Item("X")) Then
            If Not CDbl(miDif.Item("X")) = 0 Then
                saCam(aItem, True)
                txtX.Text = Format(CDbl(miDif.Item("X").ToString), "#0.00")
            End If
        End If
        If IsNumeric(miDif.Item("Y")) Then
            If Not CDbl(miDif.Item("Y")) = 0 Then
                saCam(aItemY, True)
                txtY.Text = Format(CDbl(miDif.Item("Y").ToString), "#0.00")
            End If
        End If
        If IsNumeric(miDif.Item("VMAX")) Then
            If Not CDbl(miDif.Item("VMAX")) = 0 Then
                saCam(aItemV, True)
                txtVmax.Text = Format(CDbl(miDif.Item("VMAX").ToString), "#0.00")
            End If
        End If
        If IsNumeric(miDif.Item("VMIT")) Then
            If Not CDbl(miDif.Item("VMIT")) = 0 Then
                saCam(aItemM, True)
                txtVmit.Text = Format(CDbl(miDif.Item("VMIT").ToString), "#0.00")
            End If
        End If
        If IsNumeric(miDif.Item("ATOH")) Then
            If Not CDbl(miDif.Item("ATOH")) = 0 Then
                saCam(aItemAth, True)
                txtAth.Text = Format(CDbl(miDif.Item("ATOH").ToString), "#0.0")
            End If
        End If

        If IsNumeric(miDif.Item("YH")) Then
            If Not CDbl(miDif.Item("YH")) = 0 Then
                saCam(aIteMYh, True)
                txtYh.Text = Format(CDbl(miDif.Item("YH").ToString), "#0.0")
            End If
        End If
        If IsNumeric(miDif.Item("ATOK")) Then
            If Not CDbl(miDif.Item("ATOK")) = 0 Then
                saCam(aItemAK, True)
                txtAtk.Text = Format(CDbl(miDif.Item("ATOK").ToString), "#0.0")
            End If
        End If
        If IsNumeric(miDif.Item("XKR")) Then
            If Not CDbl(miDif.Item("XKR")) = 0 Then
                saCam(aItemxkr, True)
                txtXkr.Text = Format(CDbl(miDif.Item("XKR").ToString), "#0.0")
            End If
        End If
        If IsNumeric(miDif.Item("I")) Then
            If Not CDbl(miDif.Item("I")) = 0 Then
                saCam(aItemI, True)
                txtI.Text = Format(CDbl(miDif.Item("I").ToString), "#0.0")
            End If
        End If
        If IsNumeric(miDif.Item("TV")) Then
            If Not CDbl(miDif.Item("TV")) = 0 Then
                saCam(aItemTv, True)
                txtTv.Text = Format(CDbl(miDif.Item("TV").ToString), "#0.00")
            End If
        End If
        If IsNumeric(miDif.Item("EH")) Then
            If Not CDbl(miDif.Item("EH")) = 0 Then
                saCam(aItemEH, True)
                txtEH.Text = Format(CDbl(miDif.Item("EH").ToString), "#0.0")
            End If
        End If
        If IsNumeric(miDif.Item("Xa")) Then
            If Not CDbl(miDif.Item("Xa")) = 0 Then
                saCam(aItemXa, True)
                txtXa.Text = Format(CDbl(miDif.Item("Xa").ToString), "#0.00")
            End If
        End If


        ' And, unlike AndAlso, evaluates all eight comparisons. Every band must be greater than
        ' zero for the noise panel to be filled here.
        If (miDif.Item("F63str") > 0) And (miDif.Item("F125str") > 0) And (miDif.Item("F250str") > 0) And (miDif.Item("F500str") > 0) And (miDif.Item("F1000str") > 0) And (miDif.Item("F2000str") > 0) And (miDif.Item("F4000str") > 0) And (miDif.Item("F8000str") > 0) Then
            Oktaven(miDif)
        End If

        ' Only for DBB-B and DBB-C, and only when VMAXM is non-zero, the combined S/M text
        ' replaces the Vmax value. The unit label and legend then move right, keeping their Y, to
        ' make room. Example: VMAXS 2.5 and VMAXM 3 give "S: 2.50 M: 3.00".
        If miDif.Item("TIPO") = "DBB-B" Or miDif.Item("TIPO") = "DBB-C" Then
            If IsNumeric(miDif.Item("VMAXM")) AndAlso IsNumeric(miDif.Item("VMAXS")) Then
                If Not CDbl(miDif.Item("VMAXM")) = 0 Then
                    saCam(aItemSM, True)
                    txtVmaxSM.Text = "S: " & Format(CDbl(miDif.Item("VMAXS").ToString), "#0.00") & " " & "M: " & Format(CDbl(miDif.Item("VMAXM").ToString), "#0.00")
                    lblVMAXu.Location = New System.Drawing.Point(176, lblVMAXu.Location.Y)
                    legVmax.Location = New System.Drawing.Point(206, legVmax.Location.Y)
                    legVmax.Size = New System.Drawing.Size(300, 18)
                End If
            End If
        End If

        'CAMBIA "Vmax" EN LOS WDA FRIO 9/10/2024
        If miDif.Item("TIPO").ToString.Contains("WDA") AndAlso miDif.Item("TEMPERATURA") = "F" AndAlso miDif.Item("MONTAJE") = "V" Then
            lblVmax.Text = "Vmittel"
            legVmax.Text = IdiomaObj("legVmittel", idiomaForm.getListadoDT)
        End If

        If miDif.Item("TIPO").ToString.Contains("IGA") Then
            lblXKR.Text = "xR"
            legXkr.Text = IdiomaObj("legXR", idiomaForm.getListadoDT)
        End If

        pintaVena()

    End Sub

    ''' <summary>
    ''' Makes the noise panel visible and copies the eight octave-band values. Each value is
    ''' converted to a string first, and a string ignores the "#0" format, so the text appears
    ''' exactly as stored.
    ''' </summary>
    Public Sub Oktaven(fila As DataRow)
        pnRuido.Visible = True
        txt63st.Text = String.Format("{0:#0}", fila.Item("F63str").ToString)
        txt125st.Text = String.Format("{0:#0}", fila.Item("F125str").ToString)
        txt250st.Text = String.Format("{0:#0}", fila.Item("F250str").ToString)
        txt500st.Text = String.Format("{0:#0}", fila.Item("F500str").ToString)
        txt1000st.Text = String.Format("{0:#0}", fila.Item("F1000str").ToString)
        txt2000st.Text = String.Format("{0:#0}", fila.Item("F2000str").ToString)
        txt4000st.Text = String.Format("{0:#0}", fila.Item("F4000str").ToString)
        txt8000st.Text = String.Format("{0:#0}", fila.Item("F8000str").ToString)
    End Sub

    ''' <summary>
    ''' A new ResourceManager is created on each call and reads the resDifusores resources of the
    ''' application assembly. The three DHV variants share one image, SARP uses SAR, and 4DE and 4DF
    ''' map to names with a leading underscore. Any other key has hyphens replaced by underscores
    ''' and is upper-cased, so "cdd-4-a" looks up "CDD_4_A". A name with no resource makes GetObject
    ''' return Nothing, which leaves the picture empty.
    ''' </summary>
    Public Function BuscaImg(ByVal titu As String) As Image
        'Devuelve una imagen según el titulo introducido

        Dim imaRet As Bitmap = Nothing
        Dim resMan As New Resources.ResourceManager("belvovia.catalogo.resDifusores", My.Application.GetType.Assembly)
        Select Case titu
            Case "4DE"
                imaRet = resMan.GetObject("_4DE")
            Case "4DF"
                imaRet = resMan.GetObject("_4DF")
            Case "DHV-Q", "DHV-R", "DHV-K"
                imaRet = resMan.GetObject("DHV")
            Case "SARP"
                imaRet = resMan.GetObject("SAR")
            Case Else
                imaRet = resMan.GetObject(titu.Replace("-", "_").ToUpper)
        End Select

        Return imaRet
    End Function

    ''' <summary>
    ''' Uses the same key-to-name mapping as BuscaImg but returns the resource name, not the image.
    ''' The result is typed Object although it always holds a String.
    ''' </summary>
    Private Function BuscaImagen(ByVal product As String) As Object
        Dim strRet = String.Empty
        Select Case product
            Case "4DE"
                strRet = "_4DE"
            Case "4DF"
                strRet = "_4DF"
            Case "DHV-Q", "DHV-R", "DHV-K"
                strRet = "DHV"
            Case "SARP"
                strRet = "SAR"
            Case Else
                strRet = product.Replace("-", "_").ToUpper()
        End Select
        Return strRet
    End Function

    ''' <summary>
    ''' Mirrors the image branches in Cargamodelo. DSA/PUSH is tested before STV here, but the two
    ''' sets cannot overlap, so the result is the same. The final Trim and Replace normalise the
    ''' returned name once more.
    ''' </summary>
    Private Function GetProductImageResourceName() As String
        Dim strRet = String.Empty
        If {"PIL", "DO"}.Contains(miFam) Then
            strRet = BuscaImagen(String.Format("{0}-{1}", miDif.Item("TIPO"), miDif.Item("xEjecucion")))
        ElseIf {"DSA", "PUSH"}.Contains(miFam) Then
            strRet = BuscaImagen(miDif.Item("xTipo").ToString().Trim())
        ElseIf {"STV"}.Contains(miFam) Then
            strRet = BuscaImagen(String.Format("{0}{1}", miDif.Item("TIPO"), miDif.Item("AIRE")))
        ElseIf miFam.Contains("WDA") Then
            strRet = BuscaImagen("WDA")
        ElseIf miFam.Contains("CDD") Then
            strRet = BuscaImagen(String.Format("{0}-{1}-{2}", miDif.Item("TIPO"), miDif.Item("xTaladros"), miDif.Item("xEjecucion")))
        Else
            strRet = BuscaImagen(miDif.Item("TIPO").ToString().Trim())
        End If
        Return strRet.Trim.Replace("-", "_")
    End Function
#End Region
End Class
