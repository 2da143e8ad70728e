' Prepares the form when it loads: it chooses the BIM menu option, applies translated texts to
' controls and tooltips, places the tagged layer panels, sets the tab order, resets state, shows
' the starting picture and help page, and finally runs any pending start data. Showing or hiding
' the image panel resizes the main splitter, several panels get a gray border when painted, and
' pressing Enter runs the calculation. Load and language errors are passed to msgError, tagged
' with a short section label.
Option Compare Text

Imports belvovia.datos
Imports belvovia.controles

Partial Public Class frmCNVA
    Inherits belvovia.controles.frmBaseA
    Implements IFrmProducts, IFrmCNVA

#Region "Código generado por el Diseñador de Windows Forms "

#End Region

    Public Function GetFormGuid() As System.Guid Implements IFrmCNVA.GetFormGuid

    End Function

    Private Sub frmCNVA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear wins if both flags are set; with neither flag, an empty option is passed.
            tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))

            iModel.Idioma = _idioma

            ' This minimum holds only until siFoco runs, because siFoco overwrites Panel2MinSize.
            spcGrande.Panel2MinSize = 240

            idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)

            CargarIdiomas()

            'añadido
            iniciaCapas(spcGrande.Panel1)
            'end-añadido

            Botonera.VB_Load()


            Tabulame(kOrdenTabControles)

            ReseteaCh()

            picDibu.Image = rm.GetObject("CNVA1062C")

            Navegar(superFrm.rutaGaleria & "HELP\CNVA.mht")

            'lanzo el BIM buscado
            If datosIni IsNot Nothing Then
                ' The start data is launched only after language, layout and reset are done, and
                ' then Delete is called on it.
                lanzame(datosIni)

                datosIni.Delete()
            End If

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As System.Exception
            objError.MsgAnexo = "CNVA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            'Idiomas: 
            ' los controles
            revisaIdioma(Me, idiomaForm.getListadoDT)

            ' los tooltip
            revisaTT(Me, idiomaForm.getListadoDT)

            Me.Text = miTitulo.Text
        Catch ex As System.Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
            'End-Idiomas:
        End Try
    End Sub

    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each o As Control In pnl.Controls
            If TypeOf o Is Panel Then
                ' Only tagged panels are stacked at (4,22); spnImg gets the taller 552 height, the
                ' others 290.
                If CType(o, Panel).Tag <> "" Then
                    CType(o, Panel).Location = New Point(4, 22)
                    If CType(o, Panel).Name = "spnImg" Then
                        CType(o, Panel).Size = New Size(980, 552)
                    Else
                        CType(o, Panel).Size = New Size(980, 290)
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(ByVal sender As Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is cleared before the splitter moves to 572, since SplitContainer
            ' rejects a distance that leaves Panel2 below its minimum.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' Panel2 is locked to the remaining width, so a 1000-wide container gives a minimum of
            ' 686.
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picDibu.Paint, picCNV.Paint, spnResultado.Paint
        Using p As New Pen(Drawing.Color.DarkGray, 2)
            ' Insetting by 1 keeps the 2-pixel pen inside the control; Width and Height are read
            ' late-bound from sender.
            e.Graphics.DrawRectangle(p, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

End Class
