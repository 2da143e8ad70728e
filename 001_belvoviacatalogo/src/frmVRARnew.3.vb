' Sets up a Windows Forms calculation screen and its helpers. On load it picks the BIM menu mode,
' creates the model, loads translated texts, stacks the tagged layer panels, readies the button
' bar, tab order, help page and picture, then replays any pending start-up data. Showing or hiding
' the image layer moves the splitter, and pressing Enter runs the calculation. Helper methods zero
' the input boxes and fill the model and size combos. Option Compare Text makes string comparisons
' below, such as the Tag and Name checks, case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Aplicacion.Grupos
Imports ZenvaLio.Reguladores

Partial Public Class frmVRARnew
    Inherits frmBaseA

    Private Sub frmVRAR_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear takes precedence: if both flags are set the menu gets "Linear", and with
            ' neither it gets an empty string.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            ' The form name must be set first because it is passed to clsIdiomas as the key for
            ' this form's texts.
            MyBase.Name = "frmVRARnew"
            iModel = New ClsVRAR
            spcGrande.SplitterDistance = 240
            idiomaForm = New clsIdiomas(superFrm.idioma, MyBase.Name)
            ' CargarIdiomas reads idiomaForm, so it must run after idiomaForm is created.
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1) 'para que me salgan imagenes declaradas sólo para diseño

            Botonera.VB_Load()
            Tabulame(kOrdenTabControles)
            ReseteaCh()

            Navegar(superFrm.rutaGaleria & "HELP\VRAR.mht")

            picVRAR.Image = CType(rm.GetObject("VRAR_x"), Bitmap)

            ' The pending start-up data is applied through lanzame and then deleted, so it is not
            ' replayed on a later load.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
            ' When another form has called this one (llamado is set), tsSD is disabled.
            If Not IsNothing(llamado) Then
                tsSD.Enabled = False
            End If

        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VRAR"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    Private Sub CargarIdiomas()
        Try
            '('_________________________________________________________________________
            '('Devuelve en el idioma que se solicita los controles del formulario
            '('_________________________________________________________________________
            'Llamada a procedimiento que recorre los controles del formulario y los traduce
            'Llamada a procedimiento que recorre toolTips
            revisaIdioma(Me, idiomaForm.getListadoDT)
            Call revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = "VRAR"
            ' Both attenuation labels take their text from the same message code.
            lblAtenuacion.Text = SacaError("VDI2081", superFrm.textosTB)
            lblAtenuacionBis.Text = SacaError("VDI2081", superFrm.textosTB)

        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        ' Only the direct children of the given container are visited; nested panels are not
        ' searched.
        For Each ctrl As Control In pnl.Controls
            If TypeOf ctrl Is Panel Then
                ' Untagged panels are skipped, and a Nothing Tag compares equal to "" under VB
                ' string rules.
                If CType(ctrl, Panel).Tag <> "" Then
                    ' Every tagged panel is placed at (4, 22) so the layers overlap; the image
                    ' layer gets height 552 and the others 290.
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then 'es la capa de imagen
                        CType(ctrl, Panel).Size = New Size(985, 552)
                    Else
                        CType(ctrl, Panel).Size = New Size(985, 290)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is cleared before the distance is set to 572.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' After the move to 314 the minimum goes back to the designer's default of 25.
            spcGrande.Panel2MinSize = 25
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picVRAR.Paint, spnResultado.Paint, spnImg.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' The rectangle is inset by 1 px and shrunk by 2 so the 2-px pen stays inside the
            ' control; sender is used late-bound.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

#Region "Botonera inferior: "

    Private Sub btnInfoRegler_Click(sender As Object, e As EventArgs) Handles btnInfoRegler.Click
        Try
            Dim datfile As String = superFrm.rutaGaleria & "HELP\REGLER-VRAR.pdf"

            ' If the PDF is missing, Nothing is passed, the call fails, and the empty Catch
            ' discards the error, so the click does nothing.
            System.Diagnostics.Process.Start(If(System.IO.File.Exists(datfile), datfile, Nothing))
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Lanza el proceso de cálculo
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        ' Only Enter starts Calcula; other keys are ignored here.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

#End Region

    Public Sub clear_txtFiltro()
        Try
            ' Each format prints zero as "0"; the patterns would add thousands separators for the
            ' Vzu boxes and one optional decimal for the Vs boxes.
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            txtVs.Text = String.Format("{0:#0.#}", 0)
            txtVsBis.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)
            txtLwaAB.Text = String.Format("{0:#0}", 0)
        Catch ex As belvovia.datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "VRAR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim lista As New List(Of comun.cmbItems)
            lista.Add(New comun.cmbItems("VRAR", ""))
            ' The list has a single entry, "VRAR", which is also the initial selection.
            IniCombo(cmbModelo, lista, "VRAR")
        Catch ex As Exception
            objError.MsgAnexo = "VRAR"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTam()
        Try
            Dim lista As New List(Of comun.cmbItems)
            ' "0" comes first and is the default selection; the remaining sizes are in ascending
            ' order. Exceptions in this method are silently discarded.
            lista.Add(New comun.cmbItems("0", ""))
            lista.Add(New comun.cmbItems("100", ""))
            lista.Add(New comun.cmbItems("125", ""))
            lista.Add(New comun.cmbItems("160", ""))
            lista.Add(New comun.cmbItems("200", ""))
            lista.Add(New comun.cmbItems("225", ""))
            lista.Add(New comun.cmbItems("250", ""))
            lista.Add(New comun.cmbItems("280", ""))
            lista.Add(New comun.cmbItems("315", ""))
            lista.Add(New comun.cmbItems("355", ""))
            lista.Add(New comun.cmbItems("400", ""))
            lista.Add(New comun.cmbItems("500", ""))
            lista.Add(New comun.cmbItems("630", ""))
            IniCombo(cmbNW, lista, "0")
        Catch ex As Exception
        End Try
    End Sub

End Class
