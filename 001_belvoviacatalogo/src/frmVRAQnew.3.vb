' Sets up a calculation form and keeps its layout in step. On load it creates the model objects,
' applies language texts, places the layered panels and the help page, then runs any parameters it
' was given. The splitter follows the image panel's visibility, and several panels get a painted
' border. Enter runs the calculation, and one method resets the input boxes to formatted zeros.
' Option Compare Text makes string comparisons here, such as the Tag and Name checks, ignore case.
Option Compare Text

Imports ZenvaLio.Reguladores
Imports SelroLix
Imports belvovia.datos
Imports belvovia.controles

Partial Public Class frmVRAQnew
    Inherits belvovia.controles.frmBaseA

#Region "Carga Inicial"
    Private Sub frmVRAQ_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try


            ' Linear is checked before Trimble, so when both flags are set "Linear" wins; when
            ' neither is set an empty string is passed.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            Me.Name = "frmVRAQnew"

            ' crear dimensiones
            iMedidas = New ZenvaLio.Reguladores.clsVRAQdim
            iModel = New ZenvaLio.Reguladores.ClsVRAQ


            Me.spcGrande.SplitterDistance = 240

            'Tratamiento idiomas
            idiomaForm = New Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)
            CargarIdiomas()

            ' Runs before the help page and parameters are loaded, so the layered panels are
            ' already in place when they are shown.
            iniciaCapas(spcGrande.Panel1)

            Botonera.VB_Load()

            MyBase.Tabulame(kOrdenTabControles)

            ReseteaCh()

            Navegar(superFrm.rutaGaleria & "HELP\VRAQ.mht")
            Me.picVRAQ.Image = CType(Me.rm.GetObject("VRAQ_x"), Drawing.Bitmap)


            ' lanzar los parámetros recibidos en la llamada, y eliminar el objeto
            If datosIni IsNot Nothing Then
                ' Incoming parameters are applied after the whole interface is built, then deleted
                ' so they are used only once.
                lanzame(datosIni)
                datosIni.Delete()
            End If

            If Not IsNothing(llamado) Then
                ' When the form was opened by another caller, this button stays disabled.
                tsSD.Enabled = False
            End If
        Catch ex As Excepcion.clsError
            ' Errors already of the application's own type are shown as they are; any other
            ' exception is wrapped with the "VRAQ" annex first.
            msgError(ex)
        Catch ex As Exception

            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex

            msgError(objError)

        End Try

    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)

            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = "VRAQ"

            Me.lblAtenuacion.Text = MyBase.SacaError("VDI2081", superFrm.textosTB)

            Me.lblAtenuacionBis.Text = MyBase.SacaError("VDI2081", superFrm.textosTB)

        Catch ex As Exception

            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex

            msgError(objError)

        End Try


    End Sub

    Private Sub iniciaCapas(ByVal pnl As Windows.Forms.Control)
        For Each ctl As Control In pnl.Controls
            If TypeOf ctl Is Panel Then
                ' Panels with an empty Tag keep their designer position and size; tagged ones are
                ' stacked at the same point, so only the visible one shows.
                If CType(ctl, Panel).Tag <> "" Then
                    CType(ctl, Panel).Location = (New System.Drawing.Point(4, 22))

                    If CType(ctl, Panel).Name = "spnImg" Then
                        CType(ctl, Panel).Size = (New System.Drawing.Size(985, 552))
                    Else
                        CType(ctl, Panel).Size = (New System.Drawing.Size(985, 290))
                    End If

                End If
            End If
        Next
    End Sub

    Private Sub siFoco(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum size is lowered before the splitter moves to 572, because the larger
            ' minimum left by the hidden state would not allow that distance.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' Setting the minimum to the width left of 314 keeps the splitter from being dragged
            ' further right while the image is hidden.
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

#End Region

#Region "Form"
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picVRAQ.Paint, spnResultado.Paint, spnImg.Paint, spnInicio.Paint
        Dim g As Graphics = e.Graphics
        Using borde As New Pen(Color.DarkGray, 2.0F)
            ' The rectangle is inset by 1 and shrunk by 2 so the 2-pixel pen stays inside the
            ' control, e.g. a 100×50 panel gets a 98×48 frame at (1,1).
            g.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Private Sub btnInfoRegler_Click(sender As Object, e As EventArgs) Handles btnInfoRegler.Click
        Try
            Dim sArchivo As String = superFrm.rutaGaleria & "HELP\" & "REGLER-VRAQ" & ".pdf"
            ' When the PDF is missing, Nothing is passed, and the exception this raises is caught
            ' below, so nothing opens.
            Process.Start(If(IO.File.Exists(sArchivo), sArchivo, Nothing))
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Calcula()
    End Sub

    Public Sub clear_txtFiltro()
        Try
            Me.txtVzu.Text = String.Format("{0:#,##0}", 0)
            Me.txtVzuBis.Text = String.Format("{0:#,##0}", 0)
            ' The pattern "#0.#" drops the decimal part for zero, so these boxes show "0" just
            ' like the thousands-pattern ones.
            Me.txtVs.Text = String.Format("{0:#0.#}", 0)
            Me.txtVsBis.Text = String.Format("{0:#0.#}", 0)
            Me.txtApt.Text = String.Format("{0:#0}", 0)
            Me.txtLwaST.Text = String.Format("{0:#0}", 0)
            Me.txtLwaAB.Text = String.Format("{0:#0}", 0)

        Catch ex As Excepcion.clsError
            msgError(ex)
        Catch ex As Exception

            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex

            msgError(objError)

        End Try
    End Sub

End Class
