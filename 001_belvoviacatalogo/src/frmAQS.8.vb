' Moves one AQS unit selection between the form's controls, the grid's bound DTO and flat DataRow
' records, and opens the related store and plenum picker windows. lanzame reloads a saved row into
' the combos and text boxes only when the calling form is frmProyecto, runs Calcula, then copies
' the plenum data onto the grid's current DTO. ObjToRow goes the other way: it flattens a DTO into
' a row whose column names match the ones lanzame reads, so the two must change together.
' btnPlenum_Click lets the user pick one of the two plenum sets (PI_ or PR_ fields) through frmPL,
' and both it and lanzame finish with fichaPlenum and reLinea. Option Compare Text makes every
' string comparison here ignore case.
Option Compare Text

Imports belvovia.controles

Imports DTO = SelroLix.AQS.AquarisDTO

Partial Public Class frmAQS
    Inherits frmBaseA
    ''' <summary>
    ''' Restores a saved selection from row l. Any failure, such as a DBNull or non-numeric value
    ''' reaching CDbl or CInt, a missing column, or a grid with no current row, goes to the Catch
    ''' and shows the message, and the controls set before the failure keep their new values.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Calls from any other form do nothing; because of Option Compare Text the name match
            ' ignores case.
            If llamado.Name = "frmProyecto" Then
                cmbTamano.SelectedValue = l.Item("TAMANO").ToString
                cmbInstalacion.Text = l.Item("INSTALACION").ToString
                cmbUso.SelectedValue = l.Item("USO").ToString
                ' The configuration comes from which sound power totals are non-zero: LWA is
                ' checked first, then LWAar, otherwise CC. For example, LWA = 0 and LWAar = 45
                ' gives DC, while LWA = 50 gives DL whatever LWAar holds.
                cmbConfiguracion.SelectedValue = If(CInt(l.Item("LWA")) > 0, "DL", If(CInt(l.Item("LWAar")) > 0, "DC", "CC"))
                cmbMontaje.SelectedValue = l.Item("MONTAJE")
                cmbPosCnxW.SelectedValue = l.Item("POSCNXHIDRA")
                cmbFiltros.SelectedValue = l.Item("FILTRO")
                txtAltitud.Text = l.Item("ALTITUD").ToString
                ' The "#0.#" pattern keeps at most one decimal, so 2.46 shows as 2.5. VZU goes
                ' through CInt first, so it never shows a decimal; CInt rounds halves to even, so
                ' 2.5 becomes 2.
                txtVolt.Text = Format(CDbl(l.Item("VELOCIDAD").ToString), "#0.#")
                txtVzu.Text = Format(CInt(l.Item("VZU").ToString), "#0.#")
                cmbEntra.SelectedValue = "VZUV"
                cmbPosCnxW.SelectedValue = l.Item("POSCNXHIDRA")
                cmbVALFR.SelectedValue = l.Item("VALFR")
                cmbVALCL.SelectedValue = l.Item("VALCL")
                cmbActuador.SelectedValue = l.Item("ACTUADOR")
                cmbPosCnxElec.SelectedValue = l.Item("POSCNXELEC")
                cmbBandeja.SelectedValue = l.Item("BANDEJA")
                cmbBomba.SelectedValue = l.Item("BOMBA")
                cmbMarcoBoca.SelectedValue = l.Item("MARCOBOCA")
                cmbCalculo.SelectedValue = l.Item("CALCULOPOR")

                ' The _F boxes take the _K columns unless USO is C, and the _C boxes take the _H
                ' columns unless USO is R. Any other USO value fills both sets, and the boxes of
                ' an excluded set keep whatever they held before.
                If cmbUso.SelectedValue <> "C" Then
                    txtTEW_F.Text = Format(CDbl(l.Item("TW1_K").ToString), "#0.#")
                    txtTSW_F.Text = Format(CDbl(l.Item("TW2_K").ToString), "#0.#")
                    txtTEA_F.Text = Format(CDbl(l.Item("TR_K").ToString), "#0.#")
                    txtHR_F.Text = Format(CInt(l.Item("HR_K").ToString), "#0")
                    txtCW_F.Text = Format(CInt(l.Item("VW_K").ToString), "#0")
                End If
                If cmbUso.SelectedValue <> "R" Then
                    txtTEW_C.Text = Format(CDbl(l.Item("TW1_H").ToString), "#0.#")
                    txtTSW_C.Text = Format(CDbl(l.Item("TW2_H").ToString), "#0.#")
                    txtTEA_C.Text = Format(CDbl(l.Item("TR_H").ToString), "#0.#")
                    txtHR_C.Text = Format(CInt(l.Item("HR_H").ToString), "#0")
                    txtCW_C.Text = Format(CInt(l.Item("VW_H").ToString), "#0")
                End If

                Dim a As DataRow = l
                BringToFront()
                ' Calcula runs only after every input above is set. The plenum values below are
                ' applied afterwards, to whichever grid row is current once Calcula returns.
                Calcula()

                'cargar plenum
                Dim r1 = CType(dgModels.CurrentRow.DataBoundItem, DTO)
                ' r1 is the current grid row's bound item. An empty grid leaves CurrentRow as
                ' Nothing, which sends control to the Catch before any plenum value is copied.
                r1.PI_CODIGO = a.Item("PI_CODIGO")
                r1.PI_TEXTO = a.Item("PI_TEXTO")
                r1.PI_F63 = a.Item("PI_F63")
                r1.PI_F125 = a.Item("PI_F125")
                r1.PI_F250 = a.Item("PI_F250")
                r1.PI_F500 = a.Item("PI_F500")
                r1.PI_F1000 = a.Item("PI_F1000")
                r1.PI_F2000 = a.Item("PI_F2000")
                r1.PI_F4000 = a.Item("PI_F4000")
                r1.PI_F8000 = a.Item("PI_F8000")
                r1.PI_APT = a.Item("PI_APT")
                r1.PR_CODIGO = a.Item("PR_CODIGO")
                r1.PR_TEXTO = a.Item("PR_TEXTO")
                r1.PR_F63 = a.Item("PR_F63")
                r1.PR_F125 = a.Item("PR_F125")
                r1.PR_F250 = a.Item("PR_F250")
                r1.PR_F500 = a.Item("PR_F500")
                r1.PR_F1000 = a.Item("PR_F1000")
                r1.PR_F2000 = a.Item("PR_F2000")
                r1.PR_F4000 = a.Item("PR_F4000")
                r1.PR_F8000 = a.Item("PR_F8000")
                r1.PR_APT = a.Item("PR_APT")
                ' fichaPlenum and reLinea receive the updated DTO, the same closing pair that
                ' btnPlenum_Click uses after a plenum choice.
                fichaPlenum(r1)
                reLinea(r1)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Flattens a DTO into a new DataRow. Each call builds a fresh table named AQS and returns a
    ''' row made by NewRow that is never added to that table's Rows, so the caller gets a detached
    ''' row. The column names and types here must stay in step with what lanzame reads back.
    ''' </summary>
    Public Function ObjToRow(ByVal o As DTO) As DataRow
        Dim ol = New Data.DataTable() With {.TableName = "AQS"}
        ol.Columns.Add("FAMILIA", GetType(String))
        ol.Columns.Add("GAMA", GetType(String))
        ol.Columns.Add("TAMANO", GetType(String))
        ol.Columns.Add("INSTALACION", GetType(String))
        ol.Columns.Add("MONTAJE", GetType(String))
        ol.Columns.Add("POSCNXHIDRA", GetType(String))
        ol.Columns.Add("VALFR", GetType(String))
        ol.Columns.Add("VALCL", GetType(String))
        ol.Columns.Add("ACTUADOR", GetType(String))
        ol.Columns.Add("POSCNXELEC", GetType(String))
        ol.Columns.Add("BANDEJA", GetType(String))
        ol.Columns.Add("BOMBA", GetType(String))
        ol.Columns.Add("MARCOBOCA", GetType(String))
        ol.Columns.Add("UNIONFLEX", GetType(String))
        ol.Columns.Add("EMBOCADURAZU", GetType(String))
        ol.Columns.Add("DIFZU", GetType(String))
        ol.Columns.Add("FILTRO", GetType(String))
        ol.Columns.Add("BATERIAELEC", GetType(String))
        ol.Columns.Add("MUEBLE", GetType(String))
        ol.Columns.Add("MEDIDAS", GetType(String))
        ol.Columns.Add("ALTITUD", GetType(Integer))
        ol.Columns.Add("USO", GetType(String))
        ol.Columns.Add("VELOCIDAD", GetType(Double))
        ol.Columns.Add("PS", GetType(Integer))
        ol.Columns.Add("VZU", GetType(Integer))
        ol.Columns.Add("VOLTIOS", GetType(Integer))
        ol.Columns.Add("POTENCIA", GetType(Integer))
        ol.Columns.Add("SFP", GetType(Double))
        ol.Columns.Add("RPM", GetType(Integer))
        ol.Columns.Add("CALCULOPOR", GetType(String))
        ol.Columns.Add("TW1_K", GetType(Double))
        ol.Columns.Add("TW2_K", GetType(Double))
        ol.Columns.Add("TR_K", GetType(Double))
        ol.Columns.Add("TL2_K", GetType(Double))
        ol.Columns.Add("HR_K", GetType(Integer))
        ol.Columns.Add("HR2_K", GetType(Integer))
        ol.Columns.Add("VW_K", GetType(Integer))
        ol.Columns.Add("QT_K", GetType(Double))
        ol.Columns.Add("QS_K", GetType(Double))
        ol.Columns.Add("PAW_K", GetType(Double))
        ol.Columns.Add("TW1_H", GetType(Double))
        ol.Columns.Add("TW2_H", GetType(Double))
        ol.Columns.Add("TR_H", GetType(Double))
        ol.Columns.Add("TL2_H", GetType(Double))
        ol.Columns.Add("HR_H", GetType(Integer))
        ol.Columns.Add("HR2_H", GetType(Integer))
        ol.Columns.Add("VW_H", GetType(Integer))
        ol.Columns.Add("QT_H", GetType(Double))
        ol.Columns.Add("QS_H", GetType(Double))
        ol.Columns.Add("PAW_H", GetType(Double))
        ol.Columns.Add("F63", GetType(Integer))
        ol.Columns.Add("F125", GetType(Integer))
        ol.Columns.Add("F250", GetType(Integer))
        ol.Columns.Add("F500", GetType(Integer))
        ol.Columns.Add("F1000", GetType(Integer))
        ol.Columns.Add("F2000", GetType(Integer))
        ol.Columns.Add("F4000", GetType(Integer))
        ol.Columns.Add("F8000", GetType(Integer))
        ol.Columns.Add("LWA", GetType(Integer))
        ol.Columns.Add("F63d", GetType(Integer))
        ol.Columns.Add("F125d", GetType(Integer))
        ol.Columns.Add("F250d", GetType(Integer))
        ol.Columns.Add("F500d", GetType(Integer))
        ol.Columns.Add("F1000d", GetType(Integer))
        ol.Columns.Add("F2000d", GetType(Integer))
        ol.Columns.Add("F4000d", GetType(Integer))
        ol.Columns.Add("F8000d", GetType(Integer))
        ol.Columns.Add("LWAd", GetType(Integer))
        ol.Columns.Add("F63a", GetType(Integer))
        ol.Columns.Add("F125a", GetType(Integer))
        ol.Columns.Add("F250a", GetType(Integer))
        ol.Columns.Add("F500a", GetType(Integer))
        ol.Columns.Add("F1000a", GetType(Integer))
        ol.Columns.Add("F2000a", GetType(Integer))
        ol.Columns.Add("F4000a", GetType(Integer))
        ol.Columns.Add("F8000a", GetType(Integer))
        ol.Columns.Add("LWAa", GetType(Integer))
        ol.Columns.Add("F63r", GetType(Integer))
        ol.Columns.Add("F125r", GetType(Integer))
        ol.Columns.Add("F250r", GetType(Integer))
        ol.Columns.Add("F500r", GetType(Integer))
        ol.Columns.Add("F1000r", GetType(Integer))
        ol.Columns.Add("F2000r", GetType(Integer))
        ol.Columns.Add("F4000r", GetType(Integer))
        ol.Columns.Add("F8000r", GetType(Integer))
        ol.Columns.Add("LWAr", GetType(Integer))
        ol.Columns.Add("F63ar", GetType(Integer))
        ol.Columns.Add("F125ar", GetType(Integer))
        ol.Columns.Add("F250ar", GetType(Integer))
        ol.Columns.Add("F500ar", GetType(Integer))
        ol.Columns.Add("F1000ar", GetType(Integer))
        ol.Columns.Add("F2000ar", GetType(Integer))
        ol.Columns.Add("F4000ar", GetType(Integer))
        ol.Columns.Add("F8000ar", GetType(Integer))
        ol.Columns.Add("LWAar", GetType(Integer))
        ol.Columns.Add("PI_CODIGO", GetType(String))
        ol.Columns.Add("PI_TEXTO", GetType(String))
        ol.Columns.Add("PI_F63", GetType(Double))
        ol.Columns.Add("PI_F125", GetType(Double))
        ol.Columns.Add("PI_F250", GetType(Double))
        ol.Columns.Add("PI_F500", GetType(Double))
        ol.Columns.Add("PI_F1000", GetType(Double))
        ol.Columns.Add("PI_F2000", GetType(Double))
        ol.Columns.Add("PI_F4000", GetType(Double))
        ol.Columns.Add("PI_F8000", GetType(Double))
        ol.Columns.Add("PI_APT", GetType(Integer))
        ol.Columns.Add("PR_CODIGO", GetType(String))
        ol.Columns.Add("PR_TEXTO", GetType(String))
        ol.Columns.Add("PR_F63", GetType(Double))
        ol.Columns.Add("PR_F125", GetType(Double))
        ol.Columns.Add("PR_F250", GetType(Double))
        ol.Columns.Add("PR_F500", GetType(Double))
        ol.Columns.Add("PR_F1000", GetType(Double))
        ol.Columns.Add("PR_F2000", GetType(Double))
        ol.Columns.Add("PR_F4000", GetType(Double))
        ol.Columns.Add("PR_F8000", GetType(Double))
        ol.Columns.Add("PR_APT", GetType(Integer))
        ol.Columns.Add("F_f63I", GetType(Integer))
        ol.Columns.Add("F_f125I", GetType(Integer))
        ol.Columns.Add("F_f250I", GetType(Integer))
        ol.Columns.Add("F_f500I", GetType(Integer))
        ol.Columns.Add("F_f1000I", GetType(Integer))
        ol.Columns.Add("F_f2000I", GetType(Integer))
        ol.Columns.Add("F_f4000I", GetType(Integer))
        ol.Columns.Add("F_f8000I", GetType(Integer))
        ol.Columns.Add("F_LWAI", GetType(Integer))
        ol.Columns.Add("F_f63R", GetType(Integer))
        ol.Columns.Add("F_f125R", GetType(Integer))
        ol.Columns.Add("F_f250R", GetType(Integer))
        ol.Columns.Add("F_f500R", GetType(Integer))
        ol.Columns.Add("F_f1000R", GetType(Integer))
        ol.Columns.Add("F_f2000R", GetType(Integer))
        ol.Columns.Add("F_f4000R", GetType(Integer))
        ol.Columns.Add("F_f8000R", GetType(Integer))
        ol.Columns.Add("F_LWAR", GetType(Integer))
        ol.Columns.Add("CODIGOGRID", GetType(String))
        ol.Columns.Add("CODIGO", GetType(String))
        ol.Columns.Add("TEXTO", GetType(String))
        ol.Columns.Add("DLLVERSION", GetType(String))
        ol.AcceptChanges()
        ' Each assignment converts the DTO value to the column's declared type. A value that
        ' cannot be converted, such as text going into an Integer column, throws here, and this
        ' method has no handler.
        Dim r = ol.NewRow
        r.Item("FAMILIA") = o.FAMILIA
        r.Item("GAMA") = o.GAMA
        r.Item("TAMANO") = o.TAMANO
        r.Item("INSTALACION") = o.INSTALACION
        r.Item("MONTAJE") = o.MONTAJE
        r.Item("POSCNXHIDRA") = o.POSCNXHIDRA
        r.Item("VALFR") = o.VALFR
        r.Item("VALCL") = o.VALCL
        r.Item("ACTUADOR") = o.ACTUADOR
        r.Item("POSCNXELEC") = o.POSCNXELEC
        r.Item("BANDEJA") = o.BANDEJA
        r.Item("BOMBA") = o.BOMBA
        r.Item("MARCOBOCA") = o.MARCOBOCA
        r.Item("EMBOCADURAZU") = o.EMBOCADURAZU
        r.Item("DIFZU") = o.DIFZU
        r.Item("FILTRO") = o.FILTRO
        r("MUEBLE") = o.MUEBLE
        r("MEDIDAS") = o.MEDIDAS
        r.Item("ALTITUD") = o.ALTITUD
        r.Item("USO") = o.USO
        r.Item("VELOCIDAD") = o.VELOCIDAD
        r.Item("PS") = o.PS
        r.Item("VZU") = o.VZU
        r.Item("VOLTIOS") = o.VOLTIOS
        r.Item("POTENCIA") = o.POTENCIA
        r.Item("SFP") = o.SFP
        r.Item("RPM") = o.RPM
        r.Item("CALCULOPOR") = o.CALCULOPOR
        r.Item("TW1_K") = o.TW1_K
        r.Item("TW2_K") = o.TW2_K
        r.Item("TR_K") = o.TR_K
        r.Item("TL2_K") = o.TL2_K
        r.Item("HR_K") = o.HR_K
        r.Item("HR2_K") = o.HR2_K
        r.Item("VW_K") = o.VW_K
        r.Item("QT_K") = o.QT_K
        r.Item("QS_K") = o.QS_K
        r.Item("PAW_K") = o.PAW_K
        r.Item("TW1_H") = o.TW1_H
        r.Item("TW2_H") = o.TW2_H
        r.Item("TR_H") = o.TR_H
        r.Item("TL2_H") = o.TL2_H
        r.Item("HR_H") = o.HR_H
        r.Item("HR2_H") = o.HR2_H
        r.Item("VW_H") = o.VW_H
        r.Item("QT_H") = o.QT_H
        r.Item("QS_H") = o.QS_H
        r.Item("PAW_H") = o.PAW_H
        r.Item("F63") = o.F63
        r.Item("F125") = o.F125
        r.Item("F250") = o.F250
        r.Item("F500") = o.F500
        r.Item("F1000") = o.F1000
        r.Item("F2000") = o.F2000
        r.Item("F4000") = o.F4000
        r.Item("F8000") = o.F8000
        r.Item("LWA") = o.LWA
        r.Item("F63d") = o.F63d
        r.Item("F125d") = o.F125d
        r.Item("F250d") = o.F250d
        r.Item("F500d") = o.F500d
        r.Item("F1000d") = o.F1000d
        r.Item("F2000d") = o.F2000d
        r.Item("F4000d") = o.F4000d
        r.Item("F8000d") = o.F8000d
        r.Item("LWAd") = o.LWAd
        r.Item("F63a") = o.F63a
        r.Item("F125a") = o.F125a
        r.Item("F250a") = o.F250a
        r.Item("F500a") = o.F500a
        r.Item("F1000a") = o.F1000a
        r.Item("F2000a") = o.F2000a
        r.Item("F4000a") = o.F4000a
        r.Item("F8000a") = o.F8000a
        r.Item("LWAa") = o.LWAa
        r.Item("F63r") = o.F63r
        r.Item("F125r") = o.F125r
        r.Item("F250r") = o.F250r
        r.Item("F500r") = o.F500r
        r.Item("F1000r") = o.F1000r
        r.Item("F2000r") = o.F2000r
        r.Item("F4000r") = o.F4000r
        r.Item("F8000r") = o.F8000r
        r.Item("LWAr") = o.LWAr
        r.Item("F63ar") = o.F63ar
        r.Item("F125ar") = o.F125ar
        r.Item("F250ar") = o.F250ar
        r.Item("F500ar") = o.F500ar
        r.Item("F1000ar") = o.F1000ar
        r.Item("F2000ar") = o.F2000ar
        r.Item("F4000ar") = o.F4000ar
        r.Item("F8000ar") = o.F8000ar
        r.Item("LWAar") = o.LWAar
        r.Item("PI_CODIGO") = o.PI_CODIGO
        r.Item("PI_TEXTO") = o.PI_TEXTO
        r.Item("PI_F63") = o.PI_F63
        r.Item("PI_F125") = o.PI_F125
        r.Item("PI_F250") = o.PI_F250
        r.Item("PI_F500") = o.PI_F500
        r.Item("PI_F1000") = o.PI_F1000
        r.Item("PI_F2000") = o.PI_F2000
        r.Item("PI_F4000") = o.PI_F4000
        r.Item("PI_F8000") = o.PI_F8000
        r.Item("PI_APT") = o.PI_APT
        r.Item("PR_CODIGO") = o.PR_CODIGO
        r.Item("PR_TEXTO") = o.PR_TEXTO
        r.Item("PR_F63") = o.PR_F63
        r.Item("PR_F125") = o.PR_F125
        r.Item("PR_F250") = o.PR_F250
        r.Item("PR_F500") = o.PR_F500
        r.Item("PR_F1000") = o.PR_F1000
        r.Item("PR_F2000") = o.PR_F2000
        r.Item("PR_F4000") = o.PR_F4000
        r.Item("PR_F8000") = o.PR_F8000
        r.Item("PR_APT") = o.PR_APT
        r.Item("F_f63I") = o.F_f63I
        r.Item("F_f125I") = o.F_f125I
        r.Item("F_f250I") = o.F_f250I
        r.Item("F_f500I") = o.F_f500I
        r.Item("F_f1000I") = o.F_f1000I
        r.Item("F_f2000I") = o.F_f2000I
        r.Item("F_f4000I") = o.F_f4000I
        r.Item("F_f8000I") = o.F_f8000I
        r.Item("F_LWAI") = o.F_LWAI
        r.Item("F_f63R") = o.F_f63R
        r.Item("F_f125R") = o.F_f125R
        r.Item("F_f250R") = o.F_f250R
        r.Item("F_f500R") = o.F_f500R
        r.Item("F_f1000R") = o.F_f1000R
        r.Item("F_f2000R") = o.F_f2000R
        r.Item("F_f4000R") = o.F_f4000R
        r.Item("F_f8000R") = o.F_f8000R
        r.Item("F_LWAR") = o.F_LWAR
        r.Item("CODIGOGRID") = o.CODIGOGRID
        r.Item("CODIGO") = o.CODIGO
        r.Item("TEXTO") = o.TEXTO
        r.Item("DLLVERSION") = o.DLLVERSION
        Return r
    End Function
    ''' <summary>
    ''' Opens the AQS store window. With Proyecto = 0 it reuses an MDI child already open for
    ''' product AQS and creates a new MDI child only when none is found. Otherwise it shows a fresh
    ''' modal store window and disposes of it after it closes.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each f In Me.MdiParent.MdiChildren
                ' Only the first matching child is brought forward and restored to normal size;
                ' the Return ends the search so that a second window is not created.
                If TypeOf f Is frmAlmacenAQS AndAlso CType(f, frmAlmacenAQS).miProducto = "AQS" Then
                    With CType(f, frmAlmacenAQS)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Return
                End If
            Next
            With New frmAlmacenAQS(Almacen, "AQS", 0)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            With New frmAlmacenAQS(Almacen, "AQS", 9)
                ' ShowDialog blocks until the user closes the window. A form shown modally is not
                ' disposed on close, so Dispose releases it here.
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If

    End Sub
    ''' <summary>
    ''' Shared handler for btnPR and btnPI. The button's Tag picks the plenum set: Z writes the PI_
    ''' fields and any other value writes the PR_ fields. sender.TAG is read through late binding on
    ''' Object.
    ''' </summary>
    Private Sub btnPlenum_Click(sender As Object, e As EventArgs) Handles btnPR.Click, btnPI.Click

        ' The screen fields are cleared before the empty-grid check, so they are cleared even when
        ' the grid has no rows. The grid line is cleared only when rows exist. Both clears happen
        ' before the picker opens, so closing it without a choice leaves that plenum empty.
        limpiaPlenumPantalla(sender.TAG)
        If dgModels.Rows.Count = 0 Then Exit Sub
        limpiaPlenumLinea(sender.TAG)

        ' r and l both come from the current row's bound item. l is passed to frmPL, and r
        ' receives the chosen values.
        Dim r = CType(dgModels.CurrentRow.DataBoundItem, DTO)
        Dim l = CType(dgModels.CurrentRow.DataBoundItem, DTO)


        Dim p = New frmPL(l, sender.tag)

        p.ShowDialog()
        ' A choice is applied only when frmPL exposes a selected row in filtroClick. That row is
        ' read here, before the dialog is disposed at the end of the method.
        If Not IsNothing(p.filtroClick) Then
            If sender.tag = "Z" Then
                Dim row = p.filtroClick
                ' The chosen row's CODIGO, TEXTO, band values and APT go into the PI_ fields. APT
                ' goes through Math.Round with no midpoint mode, which rounds halves to even, so
                ' 12.5 becomes 12 and 13.5 becomes 14.
                r.PI_CODIGO = row.Item("CODIGO")
                r.PI_TEXTO = row.Item("TEXTO")
                r.PI_F63 = row.Item("F63")
                r.PI_F125 = row.Item("F125")
                r.PI_F250 = row.Item("F250")
                r.PI_F500 = row.Item("F500")
                r.PI_F1000 = row.Item("F1000")
                r.PI_F2000 = row.Item("F2000")
                r.PI_F4000 = row.Item("F4000")
                r.PI_F8000 = row.Item("F8000")
                'codigo 20221215, para que convierta en entero
                r.PI_APT = Math.Round(row("APT"), 0)
                ' Frame option F0 is not kept once a Z plenum is chosen. The user sees message
                ' 8808, then the combo and the DTO both switch to FZ, and CODIGO and TEXTO are
                ' rebuilt from the updated DTO. MARCOBOCA must therefore be set before creaCodigo
                ' and sacaTexto run.
                If r.MARCOBOCA = "F0" Then
                    MsgBox(SacaError("8808", textosTB))
                    cmbMarcoBoca.SelectedValue = "FZ"
                    r.MARCOBOCA = "FZ"
                    r.CODIGO = _iModel.creaCodigo(r)
                    r.TEXTO = _iModel.sacaTexto(r)
                End If
            Else
                Dim row = p.filtroClick
                ' Same copy as the Z branch, but into the PR_ fields, with APT again rounded half
                ' to even. The MARCOBOCA check does not apply to this set.
                r.PR_CODIGO = row.Item("CODIGO")
                r.PR_TEXTO = row.Item("TEXTO")
                r.PR_F63 = row.Item("F63")
                r.PR_F125 = row.Item("F125")
                r.PR_F250 = row.Item("F250")
                r.PR_F500 = row.Item("F500")
                r.PR_F1000 = row.Item("F1000")
                r.PR_F2000 = row.Item("F2000")
                r.PR_F4000 = row.Item("F4000")
                r.PR_F8000 = row.Item("F8000")
                'codigo 20221215, para que convierta en entero
                r.PR_APT = Math.Round(row("APT"), 0)
            End If

            ' fichaPlenum and reLinea run with the updated DTO after either branch, the same pair
            ' that lanzame ends with.
            fichaPlenum(r)

            reLinea(r)
        End If

        ' The picker is disposed on every path that reaches this line, after its choice has been
        ' read. The early Exit Sub on an empty grid leaves before the picker is created.
        p.Dispose()


    End Sub

End Class
