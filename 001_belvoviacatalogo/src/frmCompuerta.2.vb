' Prepares the calculator form when it loads: it creates the model, loads the language texts, lays
' out the tagged panels, fills the combos, resets state, then applies a preselected model and any
' pending start-up data. After loading, showing or hiding spnImg resizes the splitter. Pressing
' Enter runs Calcula. Option Compare Text makes the = and <> operators on strings
' case-insensitive, but it has no effect on String.Equals.
Option Compare Text

Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.Calculators.Enums
Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.datos.ConnectionString
Imports belvovia.Generales
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.PIM.API.Client
Imports BELVOVIA.PIM.API.Models

Partial Public Class frmCompuerta
    Inherits frmBaseA

#Region "Carga inicial del formulario"

    ''' <summary>
    ''' The order matters. idiomaForm must exist before InicmbEjecuta, which reads its captions from
    ''' idiomaForm.getListadoDT. CargarIdiomas also runs before miModelo is cleared, so the title
    ''' reflects the preselected model.
    ''' </summary>
    Private Sub frmCompuertas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            iModel = New clsBK
            iModel.Idioma = superFrm.idioma

            ' This collapsed distance is the same value siFoco restores when spnImg is hidden.
            spcGrande.SplitterDistance = 235

            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)
            CargarIdiomas()

            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()

            Tabulame(kOrdenTabControles)

            IniCmbActuador()
            InicmbEjecuta()
            IniCmbCalculo()

            ReseteaCh()

            ' The comparison is case-insensitive here. After it is applied, miModelo is cleared so
            ' the preselection is used only once.
            If miModelo <> "" Then
                cmbModelo.Focus()
                cmbModelo.SelectedValue = miModelo
                miModelo = ""
            End If

            ' datosIni is replayed through Lanzame and then deleted, so it is applied only once.
            If datosIni IsNot Nothing Then
                Lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError : msgError(ex)
        Catch ex As Exception : objError.MsgAnexo = "BK" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            'Cargamos los textos del formulario y los textbox
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' String.Equals is ordinal and case-sensitive, unlike = under Option Compare Text. For
            ' example, "bsk-en" falls through to the BK branch.
            If miModelo.Equals("BSK-EN") Then
                Me.Text = "BSK-EN"
                Me.miTitulo.Text = "BSK-EN"
            ElseIf miModelo.Equals("BSK-RPR-EU") Then
                Me.Text = "BSK-RPR-EU"
                Me.miTitulo.Text = "BSK-RPR-EU"
            Else
                Me.Text = "BK"
                ' This keeps whatever text revisaIdioma already placed in miTitulo.
                Me.miTitulo.Text = miTitulo.Text
            End If

        Catch ex As Exception : objError.MsgAnexo = "Tecnico" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        For Each ctrl As Control In pnl.Controls
            ' Only panels with a non-empty Tag are laid out. Untagged panels keep their designer
            ' position.
            If TypeOf ctrl Is Panel AndAlso DirectCast(ctrl, Panel).Tag <> "" Then
                ' Every tagged panel is placed at the same origin, so they overlap as layers.
                DirectCast(ctrl, Panel).Location = New Point(4, 21)
                If DirectCast(ctrl, Panel).Name = "spnImg" Then
                    DirectCast(ctrl, Panel).Size = New Size(775, 485)
                Else
                    DirectCast(ctrl, Panel).Size = New Size(775, 210)
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' Panel2MinSize drops to 0 before the distance grows, because otherwise a distance of
            ' 500 could break panel 2's minimum. When hiding, the distance is set first. For a
            ' width of 800, panel 2's minimum then becomes 565, which pins the splitter at 235.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 500
        Else
            spcGrande.SplitterDistance = 235
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picBK.Paint, spnResultado.Paint, spnImg.Paint
        Using pen As New Pen(Color.DarkGray, 2)
            ' sender is late-bound. The rectangle is inset 1 px so that the 2 px pen stays inside
            ' the control.
            e.Graphics.DrawRectangle(pen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

#End Region

#Region "InicializaCombos"

    Public Sub clear_txtFiltro()
        Try

            ' Clears the inputs to zero in each field's display format. Each format yields "0",
            ' and "#0.#" drops the decimal point when there are no decimals.
            txtVzu.Text = String.Format("{0:#,##0}", 0)
            txtVstirn.Text = String.Format("{0:#0.#}", 0)
            txtApt.Text = String.Format("{0:#0}", 0)
            txtLwaST.Text = String.Format("{0:#0}", 0)

        Catch ex As datos.Excepcion.clsError : msgError(ex)
        Catch ex As Exception : objError.MsgAnexo = "BK" : objError.Excepcion = ex : msgError(objError)
        End Try

    End Sub

    Public Sub InicmbModels()
        Try
            Dim dtC As New List(Of controles.comun.cmbItems)
            dtC.Add(New controles.comun.cmbItems("BSK-EN", ""))
            ' This is a single-item list whose default is "BSK-EN".
            IniCombo(cmbModelo, dtC, "BSK-EN")

        Catch ex As Exception : objError.MsgAnexo = "CNVA" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCalculo()
        Try
            Dim dtC As New List(Of controles.comun.cmbItems)
            dtC.Add(New controles.comun.cmbItems("Vzu", "m³/h"))
            dtC.Add(New controles.comun.cmbItems("Vstirn", "m/s"))

            ' Each item pairs a calculation code with its unit. The empty default leaves the
            ' choice to IniCombo.
            IniCombo(cmbCalculo, dtC, "")

        Catch ex As Exception : objError.MsgAnexo = "CNVA" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
    Public Sub InicmbEjecuta()
        Try
            Dim dtC As New List(Of controles.comun.cmbItems)
            ' The captions come from language entries E01 and E02. "S" is the default selection.
            dtC.Add(New controles.comun.cmbItems("F", IdiomaObj("E01", idiomaForm.getListadoDT)))
            dtC.Add(New controles.comun.cmbItems("S", IdiomaObj("E02", idiomaForm.getListadoDT)))
            IniCombo(cmbEjecuta, dtC, "S")

        Catch ex As Exception : objError.MsgAnexo = "CNVA" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub
#End Region

End Class
