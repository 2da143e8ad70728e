' Derives permitted ranges for diameter, speeds, pressure and sound level from the selected motor
' and diameter, then normalises the typed values and checks them against those ranges. It also
' fills a regulation table for a chosen row. limitesForm registers the limits that LimitesMira and
' LimTex read, so fichaRevisada calls it before its checks. sacaRegulacion fills the table in a
' fixed order because the pressure columns read the nominal-flow boxes that Qnenn writes. lanzame
' loads a stored row into the controls and recalculates, and miAlmacen opens the store window.
' Option Compare Text makes the = and <> string comparisons here case-insensitive.
Option Compare Text

Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.ImgAirThrow.Extensions

Partial Public Class frmEBEP
    Inherits controles.frmBase

    ''' <summary>
    ''' Each click moves the selection on by one and wraps from the last item to the first, e.g.
    ''' with three items index 2 goes to 0. The limits are rebuilt afterwards because limitesForm
    ''' reads lstDiametro's "&lt;" or "&gt;" choice.
    ''' </summary>
    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDiametro.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub

    ''' <summary>
    ''' Constant mode sets the Bis speed boxes to 0 and hides them, so fichaRevisada's nonzero-Bis
    ''' checks skip them. Switching back only shows them again, still holding 0.
    ''' </summary>
    Private Sub btnConsVar_CheckedChanged(sender As Object, e As EventArgs) Handles btnConstante.CheckedChanged

        If btnConstante.Checked = True Then
            txtVzuBis.Text = 0
            txtVzuBis.Visible = False
            txtVSBis.Text = 0
            txtVSBis.Visible = False
        Else
            txtVzuBis.Visible = True
            txtVSBis.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Goes to the file when it exists and to an empty address otherwise. A clsError is shown as
    ''' is, while any other exception is wrapped in objError tagged "Configurador" before display.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the motor row for "EB" by the mv_id of the selected combo item, and limitesForm
    ''' takes its speed limits from that row. A clsError is rethrown unchanged, and other exceptions
    ''' are stored in objError, which is thrown instead.
    ''' </summary>
    Function miraMotores() As DataRow
        Try
            Dim ret As DataRow
            Dim drMotor As DataRow
            'se sacan datos del motor
            drMotor = motorEB.buscaMotor("EB", cmbMotor.SelectedItem.item("mv_id"))
            ret = drMotor
            Return ret
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Function
    ''' <summary>
    ''' Normalises and then validates the inputs. The first field out of range gets focus, and an
    ''' exception carries error text 5201, the field name and its allowed range. limitesForm runs
    ''' first so the checks use the current motor and diameter.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            'velocidad de impulsion
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0

            If CDbl(txtVzu.Text) = 0 And CDbl(txtVzuBis.Text) <> 0 Then
                txtVzu.Text = txtVzuBis.Text
            End If

            ' This compares the texts, not the numbers, so the same value typed two ways, such as
            ' "500" and "500.0", is not cleared here.
            If txtVzu.Text = txtVzuBis.Text Then
                txtVzuBis.Text = 0
            End If

            If CDbl(txtVzu.Text) < txtVzuBis.Text Then
                ' The Vzu pair passes through Int32 while swapping, so a decimal entry comes back
                ' rounded. The VS pair below is swapped as strings and keeps its digits.
                Dim V1 As Int32 = txtVzu.Text
                Dim V2 As Int32 = txtVzuBis.Text

                txtVzu.Text = V2
                txtVzuBis.Text = V1
            End If
            'velocidad de aspiracion
            If txtVS.Text = "" Then txtVS.Text = 0
            If txtVSBis.Text = "" Then txtVSBis.Text = 0

            If CDbl(txtVS.Text) = 0 And CDbl(txtVSBis.Text) <> 0 Then
                txtVS.Text = txtVSBis.Text
            End If

            If txtVS.Text = txtVSBis.Text Then
                txtVSBis.Text = 0
            End If

            If CDbl(txtVS.Text) < txtVSBis.Text Then
                Dim V1 As String = txtVS.Text
                Dim V2 As String = txtVSBis.Text

                txtVS.Text = V2
                txtVSBis.Text = V1
            End If

            ' Blank boxes become 0 so the CDbl calls below get a number. A 0 in diameter, a Bis
            ' speed or a sound level skips that field's check. Δpt must always be nonzero and in
            ' range, and each main speed only when its radio button is checked.
            If txtDiam.Text = "" Then txtDiam.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0
            If CDbl(txtDiam.Text) <> 0 Then
                If Not LimitesMira("txtDiam", txtDiam.Text, 0, 0) Then
                    txtDiam.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " NW" & vbNewLine & vbNewLine & LimTex("txtDiam"))
                End If
            End If
            If rbVzu.Checked Then
                If CDbl(txtVzu.Text) = 0 OrElse Not LimitesMira("txtVzu", txtVzu.Text, 0, 0) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Vzu Max" & vbNewLine & vbNewLine & LimTex("txtVZU"))
                End If
            End If
            If CDbl(txtVzuBis.Text) <> 0 Then
                If Not LimitesMira("txtVzuBis", txtVzuBis.Text, 0, 0) Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Vzu Min" & vbNewLine & vbNewLine & LimTex("txtVZUbis"))
                End If
            End If
            If rbVS.Checked Then
                If CDbl(txtVS.Text) = 0 OrElse Not LimitesMira("txtVS", txtVS.Text, 0, 0) Then
                    txtVS.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " VS Max" & vbNewLine & vbNewLine & LimTex("txtVS"))
                End If
            End If
            If CDbl(txtVSBis.Text) <> 0 Then
                If Not LimitesMira("txtVSBis", txtVSBis.Text, 0, 0) Then
                    txtVSBis.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " VS Min" & vbNewLine & vbNewLine & LimTex("txtVSbis"))
                End If
            End If
            If CDbl(txtApt.Text) = 0 OrElse Not LimitesMira("txtApt", txtApt.Text, 0, 0) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Δpt" & vbNewLine & vbNewLine & LimTex("txtApt"))
            End If
            If CDbl(txtLwaST.Text) <> 0 Then
                If Not LimitesMira("txtLwaST", txtLwaST.Text, 0, 0) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Lwa" & vbNewLine & vbNewLine & LimTex("txtLwaST"))
                End If
            End If
            If CDbl(txtLwaAB.Text) <> 0 Then
                If Not LimitesMira("txtLwaAB", txtLwaAB.Text, 0, 0) Then
                    txtLwaAB.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & " Lwt" & vbNewLine & vbNewLine & LimTex("txtLwaAB"))
                End If
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Registers each input's min, max and display text through LimitesAdd, then refreshes the
    ''' tooltips from them. Diameter starts at 100–400. A nonzero selected diameter fixes both ends,
    ''' then "&gt;" reopens the top to 400 and "&lt;" reopens the bottom to 100, e.g. 200 with
    ''' "&gt;" gives 200–400.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim drMotor As DataRow
            Dim Vsmax As Int32
            Dim Vsmin As Int32
            Dim NWmin As Int32 = 100
            Dim NWmax As Int32 = 400
            Dim Aptmin As Int32 = 50
            Dim Aptmax As Int32 = 1000
            Dim LwaSTmin As Int32 = 10
            Dim LwaSTmax As Int32 = 100

            'se sacan datos del motor
            drMotor = miraMotores()

            'se calculan los min y max
            Dim Vmin As Int32 = drMotor.Item("mv_MinVel")
            Dim Vmax As Int32 = drMotor.Item("mv_MaxVel")

            If txtDiam.SelectedItem <> 0 Then
                NWmin = txtDiam.SelectedItem
                NWmax = txtDiam.SelectedItem
            End If
            If lstDiametro.SelectedItem = ">" Then
                NWmax = 400
            End If
            If lstDiametro.SelectedItem = "<" Then
                NWmin = 100
            End If


            ' The Vzu limits pass the motor's min and max speed to calGen.VVarea together with the
            ' area of a circle of diameter NW−3, e.g. NW 200 gives π·197²/4 ≈ 30,480. Each result
            ' is stored as Int32.
            Vsmin = calGen.VVarea(Math.PI * (NWmin - 3) ^ 2 / 4, Vmin, 0)
            Vsmax = calGen.VVarea(Math.PI * (NWmax - 3) ^ 2 / 4, Vmax, 0)

            'area de impulsion
            LimitesAdd("txtDiam", NWmin, NWmax, ">=" & NWmin & ";<=" & NWmax)
            LimitesAdd("txtVzu", Vsmin, Vsmax, ">=" & Vsmin & ";<=" & Vsmax)
            LimitesAdd("txtVzuBis", Vsmin, Vsmax, ">=" & Vsmin & ";<=" & Vsmax)

            'area de aspiracion
            LimitesAdd("txtVs", Vmin, Vmax, ">=" & Vmin & ";<=" & Vmax)
            LimitesAdd("txtVsBis", Vmin, Vmax, ">=" & Vmin & ";<=" & Vmax)
            LimitesAdd("txtApt", Aptmin, Aptmax, ">=" & Aptmin & ";<=" & Aptmax)
            LimitesAdd("txtLwaST", LwaSTmin, LwaSTmax, ">=" & LwaSTmin & ";<=" & LwaSTmax)
            LimitesAdd("txtLwaAB", LwaSTmin, LwaSTmax, ">=" & LwaSTmin & ";<=" & LwaSTmax)
            With ttForm
                .SetToolTip(txtDiam, LimTex("txtDiam"))
                .SetToolTip(txtVzu, LimTex("txtVzu"))
                .SetToolTip(txtVzuBis, LimTex("txtVzuBis"))
                ' txtVS shows txtVSBis's text, which is the same because both were registered with
                ' Vmin and Vmax.
                .SetToolTip(txtVS, LimTex("txtVSBis"))
                .SetToolTip(txtVSBis, LimTex("txtVSBis"))
                .SetToolTip(txtApt, LimTex("txtApt"))
                .SetToolTip(txtLwaST, LimTex("txtLwaST"))
                .SetToolTip(txtLwaAB, LimTex("txtLwaAB"))
            End With

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


    ''' <summary>
    ''' With Proyecto 0 the store opens as a non-modal MDI child. An open frmAlmacenREG for "EBEP"
    ''' is restored and focused instead of a second one being created. Otherwise a new one opens
    ''' modally with 9 as its third argument and is disposed when it closes.
    ''' </summary>
    Public Sub miAlmacen()

        If Proyecto = 0 Then
            For Each caja As Windows.Forms.Form In MdiParent.MdiChildren
                'aquí se miraria si ha caixa conclau l'identificador
                If TypeOf caja Is frmAlmacenREG Then
                    If CType(caja, frmAlmacenREG).miProducto = "EBEP" Then
                        With CType(caja, frmAlmacenREG)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                            Exit Sub
                        End With
                    End If
                End If
            Next
            Dim almacen As DataTable = almacenEBEP.getAlmacen
            With New frmAlmacenREG(almacen, "EBEP", 0, Nothing)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            Dim almacen As DataTable
            almacen = almacenEBEP.getAlmacen
            With New frmAlmacenREG(almacen, "EBEP", 9, Nothing)
                .ShowDialog()
                .Focus()
                .Dispose()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Acts only when the caller form is frmProyecto and does nothing for any other caller. VZU is
    ''' reformatted with thousands grouping and the sound levels without decimals. Each flag column
    ''' checks one radio button of a pair, and Calcula runs last on the loaded values.
    ''' </summary>
    Public Sub lanzame(laLinea As DataRow)

        If llamado.Name = "frmProyecto" Then


            txtDiam.SelectedItem = laLinea("D").ToString
            txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
            txtApt.Text = Format(CInt(laLinea("AP").ToString), "##0")
            txtLwaST.Text = Format(CDbl(laLinea("LWAst").ToString), "#0")
            txtLwaAB.Text = Format(CDbl(laLinea("LWAab").ToString), "#0")

            'Vzu
            If laLinea("AIRE").ToString = "Z" Then
                btnImpulsion.Checked = True
            Else
                btnRetorno.Checked = True
            End If
            'DS
            If laLinea("DS").ToString = "DS" Then
                btnDSsi.Checked = True
            Else
                btnDSno.Checked = True
            End If
            'ZSQ
            If laLinea("ZSQ").ToString = "ZSQ" Then
                btnZSsi.Checked = True
            Else
                btnZSno.Checked = True
            End If
            ' Stored motor codes 31 and 32 map to 0 and 2 before the combo is selected by value.
            ' Any other code is used as stored.
            Dim Mot As Int32 = laLinea("MOTOR").ToString

            If Mot = 31 Then Mot = 0
            If Mot = 32 Then Mot = 2

            cmbMotor.SelectedValue = Mot

            Calcula()

        End If

    End Sub

    ''' <summary>
    ''' When ultCalculo is 1, the range comes from the last VS min and max passed through the area
    ''' of diameter D−3, as in limitesForm. Otherwise the last Vzu min and max are used directly.
    ''' Every table box is cleared first so nothing from a previous row remains.
    ''' </summary>
    Public Sub sacaRegulacion(lin As DataRow)

        Dim Vsmin As Int32 = 0
        Dim Vsmax As Int32 = 0
        If ultCalculo = 1 Then
            Vsmin = calGen.VVarea(Math.PI * (CInt(lin("D")) - 3) ^ 2 / 4, ultVsMin, 0)
            Vsmax = calGen.VVarea(Math.PI * (CInt(lin("D")) - 3) ^ 2 / 4, ultVsMax, 0)

        Else
            Vsmin = ultVzuMin
            Vsmax = ultVzuMax
        End If

        txtCN5.Text = ""
        txtCN6.Text = ""
        txtCN7.Text = ""
        txtCN10.Text = ""
        txtCN12.Text = ""
        txtCN15.Text = ""

        txtL5.Text = ""
        txtL6.Text = ""
        txtL7.Text = ""
        txtL10.Text = ""
        txtL12.Text = ""
        txtL15.Text = ""

        txtTPmin5.Text = ""
        txtTPmin6.Text = ""
        txtTPmin7.Text = ""
        txtTPmin10.Text = ""
        txtTPmin12.Text = ""
        txtTPmin15.Text = ""

        txtTPmax5.Text = ""
        txtTPmax6.Text = ""
        txtTPmax7.Text = ""
        txtTPmax10.Text = ""
        txtTPmax12.Text = ""
        txtTPmax15.Text = ""

        ' llenaTp1 and llenaTp2 read the txtCN boxes that Qnenn writes, so Qnenn must come before
        ' them. revisacolor runs last, on the filled table.
        llenaVzu()

        Qnenn(lin)
        llenaLeitwert(lin)
        llenaTp1(lin, Vsmax)
        llenaTp2(lin, Vsmin)

        revisacolor()

    End Sub

    ''' <summary>
    ''' Fills one box for each of the fixed speeds 5, 6, 7, 10, 12 and 15 with calGen.VVarea of the
    ''' full diameter's area (not D−3 as in the limits), using thousands grouping.
    ''' </summary>
    Public Sub Qnenn(lin As DataRow)
        Dim Dn As Int32 = lin("D").ToString
        txtCN5.Text = Format(calGen.VVarea(Math.PI * Dn ^ 2 / 4, 5, 0), "#,##0")
        txtCN6.Text = Format(calGen.VVarea(Math.PI * Dn ^ 2 / 4, 6, 0), "#,##0")
        txtCN7.Text = Format(calGen.VVarea(Math.PI * Dn ^ 2 / 4, 7, 0), "#,##0")
        txtCN10.Text = Format(calGen.VVarea(Math.PI * Dn ^ 2 / 4, 10, 0), "#,##0")
        txtCN12.Text = Format(calGen.VVarea(Math.PI * Dn ^ 2 / 4, 12, 0), "#,##0")
        txtCN15.Text = Format(calGen.VVarea(Math.PI * Dn ^ 2 / 4, 15, 0), "#,##0")
    End Sub

    ''' <summary>
    ''' The same six speeds fill the L boxes from eikEBEP.Leitwert for the row's diameter.
    ''' </summary>
    Public Sub llenaLeitwert(lin As DataRow)

        Dim Dn As Int32 = lin("D").ToString

        txtL5.Text = Format(eikEBEP.Leitwert(5, Dn), "#,##0")
        txtL6.Text = Format(eikEBEP.Leitwert(6, Dn), "#,##0")
        txtL7.Text = Format(eikEBEP.Leitwert(7, Dn), "#,##0")
        txtL10.Text = Format(eikEBEP.Leitwert(10, Dn), "#,##0")
        txtL12.Text = Format(eikEBEP.Leitwert(12, Dn), "#,##0")
        txtL15.Text = Format(eikEBEP.Leitwert(15, Dn), "#,##0")

    End Sub

    ''' <summary>
    ''' For each of the six columns, tpRel takes the upper speed limit and that column's CN value,
    ''' and the result goes in the matching TPmax box.
    ''' </summary>
    Public Sub llenaTp1(lin As DataRow, VzuMax As Int32)
        If txtCN5.Text <> "" Or CDbl(txtCN5.Text) <> 0 Then
            txtTPmax5.Text = Format(tpRel(VzuMax, CInt(txtCN5.Text)), "#")
        End If
        If txtCN6.Text <> "" Or CDbl(txtCN6.Text) <> 0 Then
            txtTPmax6.Text = Format(tpRel(VzuMax, CInt(txtCN6.Text)), "#")
        End If
        If txtCN7.Text <> "" Or CDbl(txtCN7.Text) <> 0 Then
            txtTPmax7.Text = Format(tpRel(VzuMax, CInt(txtCN7.Text)), "#")
        End If
        If txtCN10.Text <> "" Or CDbl(txtCN10.Text) <> 0 Then
            txtTPmax10.Text = Format(tpRel(VzuMax, CInt(txtCN10.Text)), "#")
        End If
        If txtCN12.Text <> "" Or CDbl(txtCN12.Text) <> 0 Then
            txtTPmax12.Text = Format(tpRel(VzuMax, CInt(txtCN12.Text)), "#")
        End If
        If txtCN15.Text <> "" Or CDbl(txtCN15.Text) <> 0 Then
            txtTPmax15.Text = Format(tpRel(VzuMax, CInt(txtCN15.Text)), "#")
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as llenaTp1, but with the lower limit, filling the TPmin boxes.
    ''' </summary>
    Public Sub llenaTp2(lin As DataRow, VzuMin As Int32)
        If txtCN5.Text <> "" Or CDbl(txtCN5.Text) <> 0 Then
            txtTPmin5.Text = Format(tpRel(VzuMin, CInt(txtCN5.Text)), "#")
        End If
        If txtCN6.Text <> "" Or CDbl(txtCN6.Text) <> 0 Then
            txtTPmin6.Text = Format(tpRel(VzuMin, CInt(txtCN6.Text)), "#")
        End If
        If txtCN7.Text <> "" Or CDbl(txtCN7.Text) <> 0 Then
            txtTPmin7.Text = Format(tpRel(VzuMin, CInt(txtCN7.Text)), "#")
        End If
        If txtCN10.Text <> "" Or CDbl(txtCN10.Text) <> 0 Then
            txtTPmin10.Text = Format(tpRel(VzuMin, CInt(txtCN10.Text)), "#")
        End If
        If txtCN12.Text <> "" Or CDbl(txtCN12.Text) <> 0 Then
            txtTPmin12.Text = Format(tpRel(VzuMin, CInt(txtCN12.Text)), "#")
        End If
        If txtCN15.Text <> "" Or CDbl(txtCN15.Text) <> 0 Then
            txtTPmin15.Text = Format(tpRel(VzuMin, CInt(txtCN15.Text)), "#")
        End If
    End Sub

    ''' <summary>
    ''' Variable mode shows the TPmin label and only the TPmin box of column 12. Constant mode hides
    ''' both, and the other TPmin boxes keep their current visibility.
    ''' </summary>
    Public Sub llenaVzu()

        If btnVariable.Checked Then
            lblTPmin.Visible = True
            txtTPmin12.Visible = True
        Else
            lblTPmin.Visible = False
            txtTPmin12.Visible = False
        End If
    End Sub
End Class
