' Builds the BSG calculation form: on load it wires the model, language texts, help page and panel
' layout, then applies any pending start data and discards it. The combo boxes form a chain:
' changing the execution choice reloads the picture and rebuilds the air and vena lists, and
' changing the air choice rebuilds the roof and damper lists and rechecks the form. Option Compare
' Text makes string comparisons such as the SelectedValue tests ignore case.
Option Compare Text

Imports System.Resources
Imports GalvaVia.Rejillas
Imports GalvaVia.Rejillas.CuadroFN.DTOs
Imports BELVOVIA.controles.comun
Imports belvovia.datos.Aplicacion.Grupos

Partial Public Class frmBSG
    Inherits controles.frmBaseA

    Private Sub frmBSG_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set; with neither, an empty name is passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmBSG"
            chargeTxtList()
            iModel = New BSG
            iModel.Idioma = _idioma
            Cuadros = iModel.cuadroFN("GITx")
            spcGrande.Panel2MinSize = 240
            ' idiomaForm must exist before CargarIdiomas and before IniCmbAire, which reads its
            ' listing for the air item captions.
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            Navegar(String.Format("{0}HELP\{1}.mht", rutaGaleria, "BSG"))
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            resetForm()
            If datosIni IsNot Nothing Then
                ' The start data is applied once and then deleted, so it is not reapplied later.
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch x As datos.Excepcion.clsError
            msgError(x)
        Catch ex As Exception
            objError.MsgAnexo = "BSG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        For Each cPnl As Control In pnl.Controls
            ' Every tagged panel gets the same location, so they share one area; spnImg is 729x550
            ' while the others are 729x290.
            If TypeOf cPnl Is Panel AndAlso cPnl.Tag <> "" Then
                DirectCast(cPnl, Panel).Location = New Point(4, 22)
                If DirectCast(cPnl, Panel).Name = "spnImg" Then
                    DirectCast(cPnl, Panel).Size = New Size(729, 550)
                Else
                    DirectCast(cPnl, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub
    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' SplitContainer rejects a SplitterDistance that leaves Panel2 under its minimum, so
            ' the minimum is cleared before moving the splitter down to 572.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            ' The splitter moves back to 314 first; the 240 minimum is restored only after the
            ' splitter is already in range.
            spcGrande.SplitterDistance = 314
            ' The minimum goes back to the 240 set on load.
            spcGrande.Panel2MinSize = 240
        End If
    End Sub
    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picBSG.Paint, spnImg.Paint
        Using lapiz As New Pen(Color.DarkGray, 2)
            ' The rectangle is inset one pixel and shrunk by two so the 2-pixel pen stays inside
            ' the control; Width and Height are read late-bound from sender.
            e.Graphics.DrawRectangle(lapiz, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        ' Pressing Enter in a field runs the calculation.
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub
    Public Sub iniValues()
        Try
            ' Each field is reset to zero in its display format, e.g. "#0" gives "0" and "#0.00"
            ' gives "0.00".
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
            ' "#0.0#" shows one required and one optional decimal, so zero shows as "0.0".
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
            objError.MsgAnexo = "BSG"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    Public Sub IniCmbTipo()
        Try
            Dim items As New List(Of cmbItems)
            items.Add(New cmbItems("BSG", ""))
            IniCombo(cmbTipo, items, "")
        Catch ex As Exception
            objError.MsgAnexo = "BSG"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbEjecucion()
        Try
            Dim items As New List(Of cmbItems)
            items.Add(New cmbItems("N", ""))
            items.Add(New cmbItems("S", ""))
            ' Execution offers "N" and "S" and starts on "N".
            IniCombo(cmbEjecucion, items, "N")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbEjecucion_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Try
            ' The picture resource name is built from the selected value, e.g. "BSG-N" or "BSG-S".
            picBSG.Image = CType(rm.GetObject("BSG-" & cmbEjecucion.SelectedValue), Bitmap)
            ' The air list depends on the execution value, so it is rebuilt before controlAire
            ' reads the air selection.
            IniCmbAire()
            IniCmbVena()
            controlAire(cmbAire.SelectedValue = "Z")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbMaterial()
        Try
            Dim items As New List(Of cmbItems)
            items.Add(New cmbItems("SB", ""))
            items.Add(New cmbItems("AL", ""))
            IniCombo(cmbMaterial, items, "SB")
        Catch ex As Exception
        End Try
    End Sub


    Public Sub IniCmbAire()
        Try
            Dim items As New List(Of cmbItems)
            items.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            ' Return air ("A") is offered only for execution "N"; with "S" the list holds only
            ' supply ("Z").
            If cmbEjecucion.SelectedValue = "N" Then
                items.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            End If

            IniCombo(cmbAire, items, "Z")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbAire_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbAire.SelectedValueChanged
        ' A new air choice rebuilds the roof and damper lists before the air-dependent controls
        ' are set and the variables and picture are checked.
        IniCmbTecho()
        IniCmbCompuerta()
        controlAire(cmbAire.SelectedValue = "Z")
        checkVar()
        checkPic()
    End Sub

End Class
