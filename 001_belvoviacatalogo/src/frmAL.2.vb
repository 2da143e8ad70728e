' Sets up and drives a Windows Forms calculation screen for the "AL" model. On load it builds the
' model, applies the language texts, picture, help page and panel layout, resets the form and
' replays any pending start data. The combo methods fill the type, blade, air, ceiling and
' temperature lists. Changing the blade or air selection rebuilds the dependent lists and
' reapplies the supply or return mode through controlAire. Option Compare Text makes string checks
' such as the "Z" test case-insensitive.
Option Compare Text

Imports System.Resources
Imports belvovia.controles
Imports belvovia.converter.units
Imports GalvaVia.Enumerados
Imports GalvaVia
Imports GalvaVia.REJILLAS
Imports belvovia.controles.comun
Imports belvovia.reports.products.Rejillas
Imports belvovia.reports

Partial Public Class frmAL
    Inherits controles.frmBaseA

#Region " FORM Addin "

    Private Sub frmAL_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            
            ' Passes "Linear" when withBIMLinear is set, otherwise "Trimble" when withBIMTrimble
            ' is set, otherwise an empty string, so Linear wins if both flags are on.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            ' The name must be set before clsIdiomas is built below, because its language list is
            ' looked up by Me.Name.
            Me.Name = "frmAL"
            chargeTxtList()

            iModel = New AL
            ' The model receives the form's language before cuadroFN is queried.
            iModel.Idioma = Me._idioma
            Cuadros = iModel.cuadroFN("GITx")




            'dimensiones controles
            spcGrande.Panel2MinSize = 64 + 176

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(Me._idioma, Me.Name)
            ' Depends on idiomaForm from the line above; calling it earlier would fail inside
            ' CargarIdiomas and be reported as an error.
            CargarIdiomas()
            picAL.Image = CType(Me.rm.GetObject("AL"), Bitmap)
            Me.Navegar(String.Format("{0}HELP\{1}.mht", superFrm.rutaGaleria, "AL"))
            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            Me.Tabulame(kTabControles)

            ' The form is reset first, so the start data passed to lanzame overrides the defaults;
            ' the start data is deleted once it has been applied.
            resetForm()
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If


        Catch ex As datos.Excepcion.clsError
            ' Application errors of type clsError are shown as they are, while any other exception
            ' is wrapped in objError tagged "AL".
            Me.msgError(ex)
        Catch ex As Exception
            Me.objError.MsgAnexo = "AL"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The window title is copied from the miTitulo label after translation, so it follows
            ' the translated text.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            Me.objError.MsgAnexo = "Tecnico"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only panels whose Tag is empty or unset are skipped; each tagged panel is moved to (4, 22)
    ''' and sized 729x550 if it is spnImg, or 729x290 otherwise.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each item As Control In pnl.Controls
            If TypeOf (item) Is Panel Then
                If CType(item, Panel).Tag <> "" Then
                    CType(item, Panel).Location = New Point(4, 22)
                    If CType(item, Panel).Name = "spnImg" Then
                        CType(item, Panel).Size = New System.Drawing.Size(729, 550)
                    Else
                        CType(item, Panel).Size = New System.Drawing.Size(729, 290)
                    End If

                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' SplitterDistance must leave room for Panel2MinSize, so the minimum is cleared before moving
    ''' the splitter to 572 for the picture panel. When the picture panel is hidden, the minimum
    ''' goes back to the 240 set on load.
    ''' </summary>
    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
            Return
        End If
        ' The splitter is moved back to 314 before the 240 minimum is restored, so the distance
        ' already leaves enough room when the minimum returns.
        Me.spcGrande.SplitterDistance = 314
        spcGrande.Panel2MinSize = 240
    End Sub


    ''' <summary>
    ''' Shared by three controls: it draws a 2-pixel dark gray frame inset by 1 pixel, reading Width
    ''' and Height from the sender at run time.
    ''' </summary>
    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picAL.Paint, spnImg.Paint, spnInicio.Paint
        Using borde As New System.Drawing.Pen(Drawing.Color.DarkGray, 2)
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Only the Enter key starts the calculation; every other key is ignored.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    ''' <summary>
    ''' Resets the input boxes (txt) and result labels (r) to zero, each in its display format; for
    ''' example "#0.00" yields "0.00" and "#0" yields "0".
    ''' </summary>
    Sub iniValues()
        Try
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")

            txtX.Text = 0.ToString("#0.0")
            txtY.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")


            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")

            ' rX and rY use "#0.0#", which shows one or two decimals, unlike the one-decimal
            ' format of txtX and txtY.
            rX.Text = 0.ToString("#0.0#")
            rY.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")



        Catch ex As Exception
            Me.objError.MsgAnexo = "AL"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
#End Region

#Region " Combos "
    Sub IniCmbTipo()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("AL", ""))
            IniCombo(Me.cmbTipo, lista, "")
        Catch ex As Exception
            Me.objError.MsgAnexo = "AL"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Sub IniCmbLamas()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("01", ""))
            lista.Add(New cmbItems("02", ""))
            lista.Add(New cmbItems("05", ""))
            lista.Add(New cmbItems("06", ""))
            lista.Add(New cmbItems("11", ""))
            lista.Add(New cmbItems("12", ""))
            lista.Add(New cmbItems("15", ""))
            lista.Add(New cmbItems("16", ""))

            ' The list of blade codes is fixed, and "01" is preselected.
            IniCombo(Me.cmbLamas, lista, "01")

        Catch ex As Exception
            Me.objError.MsgAnexo = "AL"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the lists that depend on the blade setting and then reapplies the supply or
    ''' return mode.
    ''' </summary>
    Private Sub cmbLamas_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLamas.SelectedValueChanged
        Try
            IniCmbProyeccion()
            IniCmbVena()
            ' Passes True for supply ("Z") and False for return ("A").
            controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        Catch ex As Exception
        End Try

    End Sub

    Sub IniCmbAire()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            lista.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))

            IniCombo(Me.cmbAire, lista, "Z")
        Catch ex As Exception
            Me.objError.MsgAnexo = "AL"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub cmbAire_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAire.SelectedValueChanged
        ' The ceiling list is rebuilt first because its choices depend on the air mode. After it
        ' come the projection and damper lists, then the mode, variable, picture and limit checks.
        IniCmbTecho()
        IniCmbProyeccion()
        IniCmbCompuerta()
        controlAire(If(cmbAire.SelectedValue = "Z", True, False))
        checkVar()
        checkPic()
        limitesForm()
    End Sub

    Sub IniCmbTecho()
        Try
            Dim lista As New List(Of cmbItems)
            ' The ceiling option "SI" is offered only for supply air; in return mode "NO" is the
            ' only choice.
            If Me.cmbAire.SelectedValue = "Z" Then
                lista.Add(New cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            End If
            lista.Add(New cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            IniCombo(Me.cmbTecho, lista, "")
        Catch ex As Exception
            Me.objError.MsgAnexo = "AL"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Sub IniCmbTemperatura()
        Try
            Dim lista As New List(Of cmbItems)
            lista.Add(New cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            lista.Add(New cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))

            ' Cold ("F") is preselected, with heat ("C") as the alternative.
            IniCombo(Me.cmbTemperatura, lista, "F")
        Catch ex As Exception
            Me.objError.MsgAnexo = "COMBI"
            Me.objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub
 
#End Region

End Class
