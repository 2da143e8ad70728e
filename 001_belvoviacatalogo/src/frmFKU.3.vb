Option Compare Text

Imports belvovia.controles
Imports PeldaLix.Filtros

''' <summary>
''' The behaviour of the FKU filter-box screen, as frmFKF: the models of PeldaLix.Filtros.FK for
''' FKU, the codes of the chosen box and filter, the limits and the data sheet frmFichaFK.
''' </summary>
Partial Public Class frmFKU
    Inherits controles.frmBaseA

    ''' <summary>
    ''' The type drives the form name and its texts, the button caption, the picture, FK.TIPO and
    ''' the "FIL-FKU-…" filter codes; change it only before Load.
    ''' </summary>
    Protected miTipo As String = "FKU"
    ''' <summary>
    ''' Stays Nothing unless the project-line constructor sets it; Load checks it.
    ''' </summary>
    Protected datosIni As DataRow

    ''' <summary>
    ''' Reopens a project line (frmProyecto, group "FK"); the line's row fills the entries.
    ''' </summary>
    Public Sub New(datosIni As DataRow, formu As Form, Optional Proyecto As Integer = 0, Optional linProyecto As Integer = 0,
                   Optional Unidades As Integer = 0, Optional precio As Integer = 0, Optional Pos1 As String = "", Optional Pos2 As String = "",
                   Optional Observa As String = "", Optional Origen As String = "")
        ' The parameterless constructor builds the controls; only the row is kept from the
        ' arguments, for Load to read.
        Me.New()
        Me.datosIni = datosIni
    End Sub

    Private Sub frmFKU_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Must precede the clsIdiomas lookups, which take the texts listed under Me.Name, here
            ' "frmFKU".
            Me.Name = "frm" & miTipo
            iModel.Idioma = _idioma
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, Me.Name)
            textosTB = New datos.Aplicacion.Grupos.clsIdiomas(_idioma, "TEXTO").getListadoDT()
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
            btnFKU.Text = miTipo
            picFKU.Image = CType(rm.GetObject(miTipo), Drawing.Bitmap)
            ' Created before resetForm because limpiaSeleccion calls difusor.Oculta; the lambda
            ' gives the helper the active row current at each call.
            difusor = New DifusorFiltro(Me, Function() LineaActiva, AddressOf muestraDifusor)
            resetForm()
            ' Checking the stored filter raises btnFiltro_CheckedChanged, but dtModels is empty
            ' after the reset, so the one search is the Calcula below, by airflow with Δpt 0.
            If datosIni IsNot Nothing Then
                txtVZU.Text = datosIni("VZU").ToString
                For Each chk As CheckBox In pnFiltro.Controls
                    chk.Checked = (chk.Text = datosIni("FILTRO").ToString)
                Next
                Calcula()
            End If
        Catch ex As datos.Excepcion.clsError
            ' clsError is shown directly; anything else goes through objError with the type
            ' attached.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = miTipo
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsInfo" : showlimits()
                Case "tsFicha" : If lActiva IsNot Nothing Then InformaFK()
                Case "tsDocumentos" : Dim ctr As New frmDocumentos(miTipo) : ctr.Show()
                Case "tsSalir" : Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = miTipo
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub resetForm()
        dtModels.Clear()
        dgModels.DataSource = Nothing
        msjTotal.Text = ""
        msjFiltro.Text = ""
        ' Runs after dtModels is cleared, so each CheckedChanged raised by unchecking finds no
        ' rows and starts no search; all filters end up unchecked.
        For Each chk As CheckBox In pnFiltro.Controls : chk.Checked = False : Next
        txtVZU.Text = "0"
        txtAPT.Text = "0"
        limpiaSeleccion()
        limitesForm()
    End Sub

    Private Sub limitesForm()
        txtVZU.limiteMinimo = iModel.VZULim(0)
        txtVZU.limiteMaximo = iModel.VZULim(1)
        txtAPT.limiteMinimo = iModel.AptLim(0)
        txtAPT.limiteMaximo = iModel.AptLim(1)
    End Sub

    Public Sub showlimits()
        Dim ctr As New frmLimitesNew(New List(Of controles.mCaja) From {txtVZU, txtAPT}, "FK", "Z")
        ctr.MdiParent = Me.ParentForm
        ctr.Show()
    End Sub

    ''' <summary>
    ''' The models of the type for the airflow or the pressure drop typed (the other one is worked
    ''' out), restricted to the filters checked (none checked: every filter).
    ''' </summary>
    Private Sub Calcula()
        Try
            msjTotal.Text = SacaError("5205", textosTB)
            Me.Refresh()
            limpiaSeleccion()
            ' Each search starts from a new FK, and limitesForm below takes the limits from this
            ' model, not the previous one.
            iModel = New FK
            iModel.Idioma = _idioma
            iModel.TIPO = miTipo
            iModel.NW = 0
            iModel.FILTROS = (From chk As CheckBox In pnFiltro.Controls Where chk.Checked Select chk.Text).ToArray
            ' CInt or CDbl throw on non-numeric entries, landing in the generic catch; e.g. "0"
            ' and "120" search by a drop of 120 Pa.
            iModel.VZU = CInt(txtVZU.Text)
            iModel.APT = CDbl(txtAPT.Text)
            iModel.misModelos()
            dtModels = iModel.getModelos
            limitesForm()
            ' Written before the empty check, so a search without models still shows the count 0
            ' with the error.
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.Rows.Count}"
            ' An empty result ends in the generic catch, and the grid is not rebound to the new
            ' table.
            If dtModels.Rows.Count <= 0 Then Throw New System.Exception(SacaError("5204", textosTB))
            Estilo(dgModels)
            dgModels.DataSource = dtModels
            dgModels.Invalidate()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = miTipo
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo()
        Dim miCol As controles.miCol
        miCol = New controles.miCol(df, "NW", "NW", 30, True, alin.dcha, "", True, True, Nothing, "", False)
        miCol = New controles.miCol(df, "FILTRO", "Filter", 40, True, alin.centro, "", True, True, Nothing, "", False)
        miCol = New controles.miCol(df, "VZU", "Vzu", 30, False, alin.izq, "[m³/h]", True, False, Nothing, "", False)
        miCol = New controles.miCol(df, "APT", "Δpt", 30, False, alin.izq, "[Pa]", True, False, Nothing, "", False)
        df.reCol(df.Width - 4)
    End Sub

    ''' <summary>
    ''' The chosen row becomes the active filter: its box and filter codes and the totals.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dgModels.CurrentRow Is Nothing OrElse dtModels.Rows.Count = 0 Then Exit Sub
            ' DefaultView follows the grid's sort, so the grid row index finds the same table row
            ' even after the user sorts.
            LineaActiva = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            lActiva = iModel.OnedRowToDTOs(LineaActiva)
            lblEsquema.Text = "NW = " & LineaActiva("NW").ToString
            lblFKUcode.Text = LineaActiva("CODIGO")
            lblFKUtexto.Text = LineaActiva("TEXTO")
            ' For example, filter X gives "FIL-FKU-X".
            lblFILcode.Text = $"FIL-{miTipo}-{LineaActiva("FILTRO")}"
            lblFILtexto.Text = LineaActiva("TEXTO_FILTRO")
            ' Explicit call: TextChanged is not raised when a code matches the previous row's, and
            ' both codes must still be written to lActiva and the row.
            lblcode_TextChanged(Nothing, Nothing)
            lActiva.TEXTO_CAJA = lblFKUtexto.Text
            lActiva.TEXTO_FILTRO = lblFILtexto.Text
            rVzu.Text = LineaActiva("VZU").ToString
            rApt.Text = LineaActiva("APT").ToString
            difusor.Oculta()
            muestraDifusor()
        Catch ex As Exception
            objError.MsgAnexo = miTipo
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub limpiaSeleccion()
        ' Nulled before the code boxes are emptied, so their TextChanged handler exits and the
        ' previous row keeps its codes.
        lActiva = Nothing
        LineaActiva = Nothing
        For Each txt As TextBox In {lblFKUcode, lblFILcode, lblFDQJcode, lblFPILcode, lblFDAVcode}
            txt.Text = ""
        Next
        For Each lbl As Label In {lblFKUtexto, lblFILtexto, lblFDQJtexto, lblFPILtexto, lblFDAVtexto, rVzu, rApt, rVzuFil, rAptFil, rVzuTotal, rAptTotal, rLwaTotal}
            lbl.Text = ""
        Next
        lblEsquema.Text = "NW = "
        difusor.Oculta()
    End Sub

    Private Sub totales()
        If lActiva Is Nothing Then Exit Sub
        ' Filter and unit share one airflow; the unit drop is the filter's plus the diffuser's,
        ' e.g. 80 + 25 = 105 Pa; sound comes from the diffuser only.
        rVzuFil.Text = lActiva.VZU
        rAptFil.Text = lActiva.APT
        rVzuTotal.Text = lActiva.VZU
        rAptTotal.Text = lActiva.APT + lActiva.APTDIFUSOR
        rLwaTotal.Text = lActiva.LWADIFUSOR
    End Sub

    ''' <summary>
    ''' The codes are text boxes: what the user leaves in them is what the data sheet shows.
    ''' </summary>
    Private Sub lblcode_TextChanged(sender As Object, e As EventArgs) Handles lblFKUcode.TextChanged, lblFILcode.TextChanged
        If lActiva Is Nothing Then Exit Sub
        lActiva.CODIGO_CAJA = lblFKUcode.Text
        lActiva.CODIGO_FILTRO = lblFILcode.Text
        ' The row and the DTO are kept alike; the data sheet is built from lActiva.
        LineaActiva("CODIGO_CAJA") = lblFKUcode.Text
        LineaActiva("CODIGO_FILTRO") = lblFILcode.Text
    End Sub

    ''' <summary>
    ''' The box and filter buttons take that part out of the set, or put it back.
    ''' </summary>
    Private Sub btnFKU_Click(sender As Object, e As EventArgs) Handles btnFKU.Click, btnFIL.Click
        If LineaActiva Is Nothing Then Exit Sub
        Dim code As TextBox = If(sender Is btnFKU, lblFKUcode, lblFILcode)
        ' A code that is set is cleared and an empty one is rebuilt from the row as in Gd_move;
        ' TextChanged then records the result.
        code.Text = If(code.Text = "", If(sender Is btnFKU, LineaActiva("CODIGO").ToString, $"FIL-{miTipo}-{LineaActiva("FILTRO")}"), "")
    End Sub

    ''' <summary>
    ''' The airflow and the pressure drop are alternatives: typing one clears the other.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtAPT.TextChanged
        Dim otro As controles.mCaja = If(sender Is txtVZU, txtAPT, txtVZU)
        ' Val returns 0 for non-numeric text, which clears nothing; the "0" test ends the echo
        ' when the other box, set to "0", re-enters this handler. E.g. VZU "1200", then Δpt "50":
        ' VZU becomes "0".
        If Val(CType(sender, controles.mCaja).Text) <> 0 AndAlso otro.Text <> "0" Then otro.Text = "0"
    End Sub

    Private Sub btnCalculoFil_Click(sender As Object, e As EventArgs) Handles btnCalculoFil.Click
        Calcula()
    End Sub

    Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
        resetForm()
    End Sub

    Private Sub btnFiltro_CheckedChanged(sender As Object, e As EventArgs) Handles btnUDSH13.CheckedChanged, btnUDSH14.CheckedChanged, btnUXSH13.CheckedChanged, btnUXSH14.CheckedChanged, btnUXAH13.CheckedChanged, btnUXAH14.CheckedChanged
        ' Six filter boxes here, against two in frmFKF; a change searches again only when results
        ' are already listed.
        If dtModels.Rows.Count > 0 Then Calcula()
    End Sub

    Private Sub InformaFK()
        Dim ficha As New BELVOVIA.Calculators.SLDTO.FIL.Filtro_DTO
        ' Copies each Filtro_DTO property by name from FiltroDTO; a name absent from FiltroDTO
        ' leaves GetProperty returning Nothing, and the loop throws into the menu's catch.
        For Each p In GetType(BELVOVIA.Calculators.SLDTO.FIL.Filtro_DTO).GetProperties
            p.SetValue(ficha, GetType(FiltroDTO).GetProperty(p.Name).GetValue(lActiva))
        Next
        Dim ctr As New frmFichaFK(ficha, New ParamsFiltroDTO With {.TotalDes = lblTotal.Text, .VzuVabDes = lblVzuVab.Text, .FormName = Me.Name})
        ctr.Show()
        ctr.BringToFront()
    End Sub
End Class
