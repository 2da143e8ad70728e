' Checks and normalises the numeric inputs of this form before a calculation, opens the stock form
' for "MBEP", loads a project row into the fields, and fills two result panels (C and V) from
' tables returned by eikMBEP.Leitwert. fichaRevisada always rebuilds the per-field limits through
' limitesForm first, then tests the fields in a fixed order and throws on the first one out of
' range. sacaRegulacion loads the class-level frio and calor tables and resets both lists;
' lFC_Click reuses those same tables whenever a list selection changes. ultCaudal picks which
' panel routine runs. Option Compare Text makes string comparisons such as the "MBEP" check
' case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Utilidades
Imports belvovia.datos.Excepcion


Imports belvovia.catalogo.calculo

Partial Public Class frmMBEP
    Inherits belvovia.controles.frmBase

#Region "Declaraciones"
    'Objetos


    'Variables privadas
    'Eikas

#End Region

#Region "Validaciones"

    ''' <summary>
    ''' Blank fields become 0, and 0 means "not given" for the optional fields. Each main/Bis pair
    ''' is reordered so the larger value sits in the main box. For example, Vzu 200 with VzuBis 350
    ''' becomes 350 and 200.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Limits depend on the current motor row and diameter selection, so they are rebuilt
            ' before any check reads them through LimitesMira or LimTex.
            limitesForm()

            'Vzu
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0

            ' Comparing Text with 0 converts the text to a number. A lone value typed only in Bis
            ' is moved up here; the equality test below then clears Bis, so 0/300 ends as 300/0.
            If (txtVzu.Text = 0 And Not txtVzuBis.Text = 0) Then
                txtVzu.Text = txtVzuBis.Text
            End If

            If txtVzu.Text = txtVzuBis.Text Then
                txtVzuBis.Text = 0
            End If

            ' The swap runs only after blanks and equal values are settled, so a Bis of 0 never
            ' triggers it.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim aux As Integer = txtVzu.Text
                Dim aux2 As Integer = txtVzuBis.Text
                txtVzu.Text = aux2
                txtVzuBis.Text = aux
            End If

            'Vs
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0

            If (txtVs.Text = 0 And Not txtVsBis.Text = 0) Then
                txtVs.Text = txtVsBis.Text
            End If

            If txtVs.Text = txtVsBis.Text Then
                txtVsBis.Text = 0
            End If

            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim aux As Double = txtVs.Text
                Dim aux2 As Double = txtVsBis.Text
                txtVs.Text = aux2
                txtVsBis.Text = aux
            End If

            'NW
            If txtDiam.Text = "" Then txtDiam.Text = 0

            'Apertura
            If txtApt.Text = "" Then txtApt.Text = 0

            'Lwa
            If txtLwaST.Text = "" Then txtLwaST.Text = 0

            'Lwa
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            ' Optional fields are range-checked only when nonzero. Each failure focuses its box
            ' and builds the message from error code 5201 plus the LimTex range text.
            If txtDiam.Text <> 0 Then
                If Not LimitesMira("txtDiam", txtDiam.Text, 0, 0) Then
                    txtDiam.Focus()
                    Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " NW" & vbCrLf & vbCrLf & LimTex("txtDiam"))
                End If
            End If

            ' Vzu max is mandatory only when rbVzu is selected; the same rule applies to Vs with
            ' rbVS.
            If rbVzu.Checked Then
                If txtVzu.Text = 0 OrElse Not LimitesMira("txtVzu", txtVzu.Text, 0, 0) Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " Vzu Max" & vbCrLf & vbCrLf & LimTex("txtVZU"))
                End If
            End If

            If txtVzuBis.Text <> 0 Then
                If Not LimitesMira("txtVzuBis", txtVzuBis.Text, 0, 0) Then
                    txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " Vzu Min" & vbCrLf & vbCrLf & LimTex("txtVZUbis"))
                End If
            End If

            If rbVS.Checked Then
                If txtVs.Text = 0 OrElse Not LimitesMira("txtVS", txtVs.Text, 0, 0) Then
                    txtVs.Focus()
                    Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " VS Max" & vbCrLf & vbCrLf & LimTex("txtVS"))
                End If
            End If
            If txtVsBis.Text <> 0 Then
                If Not LimitesMira("txtVSBis", txtVsBis.Text, 0, 0) Then
                    txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " VS Min" & vbCrLf & vbCrLf & LimTex("txtVSbis"))
                End If
            End If

            ' Apt has no radio button, so it must always be nonzero and within limits.
            If txtApt.Text = 0 OrElse Not LimitesMira("txtApt", txtApt.Text, 0, 0) Then
                txtApt.Focus()
                Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " Δpt" & vbCrLf & vbCrLf & LimTex("txtApt"))
            End If

            If txtLwaST.Text <> 0 Then
                If Not LimitesMira("txtLwaST", txtLwaST.Text, 0, 0) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " Lwa" & vbCrLf & vbCrLf & LimTex("txtLwaST"))

                End If
            End If
            If txtLwaAB.Text <> 0 Then
                If Not LimitesMira("txtLwaAB", txtLwaAB.Text, 0, 0) Then
                    txtLwaAB.Focus()
                    Throw New Exception(SacaError("5201", belvovia.controles.superFrm.textosTB) & " Lwt" & vbCrLf & vbCrLf & LimTex("txtLwaAB"))
                End If
            End If

        Catch ex As clsError
            ' clsError passes through unchanged; any other exception is wrapped into objError, so
            ' callers only ever receive that one type.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    'Debe acotar los limites para cada equipo
    Private Sub limitesForm()
        Try
            Dim kowDiam As DataRow
            Dim minVel, maxVel As Integer
            ' The motor row supplies the velocity range used for both the Vs limits and the Vzu
            ' limits.
            kowDiam = miraMotores() ' Miramos los datos del tipo de diámetro en el modelo
            minVel = kowDiam("mv_MinVel")
            maxVel = kowDiam("mv_MaxVel")

            Dim DiaZUmin, DiaZUmax, VzuMax, VzuMin, earZua, aptMax, lwaMin, lwaMax As Integer 'Unidades
            ' Default diameter span is 100 to 400. A nonzero diameter selection narrows it to that
            ' single value; lstDiam ">" reopens the upper end to 400 and "<" reopens the lower end
            ' to 100.
            VzuMin = 100
            VzuMax = 400
            earZua = 250
            aptMax = 1000
            lwaMin = 10
            lwaMax = 100

            If txtDiam.SelectedItem <> 0 Then
                VzuMin = txtDiam.SelectedItem
                VzuMax = txtDiam.SelectedItem
            End If
            If lstDiam.SelectedItem = ">" Then VzuMax = 400
            If lstDiam.SelectedItem = "<" Then VzuMin = 100

            ' The area passed is π(d−3)²/4. For d = 203 that is π·200²/4 ≈ 31416, paired with the
            ' minimum velocity here and the maximum on the next line.
            DiaZUmin = calGen.VVarea(Math.PI * Math.Pow(VzuMin - 3, 2) / 4, minVel, 0)
            DiaZUmax = calGen.VVarea(Math.PI * Math.Pow(VzuMax - 3, 2) / 4, maxVel, 0)


            ' Each LimitesAdd stores the key, bounds and a ">=min;<=max" text that LimTex returns
            ' later for tooltips and error messages.
            LimitesAdd("txtDiam", VzuMin, VzuMax, ">=" & VzuMin & ";<=" & VzuMax)
            LimitesAdd("txtVzu", DiaZUmin, DiaZUmax, ">=" & DiaZUmin & ";<=" & DiaZUmax)
            LimitesAdd("txtVzuBis", DiaZUmin, DiaZUmax, ">=" & DiaZUmin & ";<=" & DiaZUmax)
            LimitesAdd("txtVs", minVel, maxVel, ">=" & minVel & ";<=" & maxVel)
            LimitesAdd("txtVsBis", minVel, maxVel, ">=" & minVel & ";<=" & maxVel)

            LimitesAdd("txtApt", earZua, aptMax, ">=" & earZua & ";<=" & aptMax)
            LimitesAdd("txtLwaST", lwaMin, lwaMax, ">=" & lwaMin & ";<=" & lwaMax)
            LimitesAdd("txtLwaAB", lwaMin, lwaMax, ">=" & lwaMin & ";<=" & lwaMax)

            With ttForm
                .SetToolTip(txtDiam, LimTex("txtDiam"))
                .SetToolTip(txtVzu, LimTex("txtVzu"))
                .SetToolTip(txtVzuBis, LimTex("txtVzuBis"))
                .SetToolTip(txtVs, LimTex("txtVSBis"))
                .SetToolTip(txtVsBis, LimTex("txtVSBis"))
                .SetToolTip(txtApt, LimTex("txtApt"))
                .SetToolTip(txtLwaST, LimTex("txtLwaST"))
                .SetToolTip(txtLwaAB, LimTex("txtLwaAB"))
            End With

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


#End Region

#Region "Almacen"

    Public Sub miAlmacen()
        Dim formInvocado As Form

        ' With Proyecto 0 the stock form is an MDI child, and an open one showing "MBEP" is reused
        ' instead of creating a second one.
        If Proyecto = 0 Then
            'Miramos si esta abierto el almacen y si lo esta lo invocamos
            'Sino lo lanzamos       
            For Each formInvocado In Me.MdiParent.MdiChildren
                'Miramos si esta abierto el almacen
                If TypeOf formInvocado Is frmAlmacenREG Then
                    'Miramos si es el tipo de almacén buscado
                    If CType(formInvocado, frmAlmacenREG).miProducto = "MBEP" Then
                        'lo invocamos. Lo sacamos y le damos el foco 
                        Dim miForm As frmAlmacenREG = CType(formInvocado, frmAlmacenREG)
                        miForm.Show()
                        miForm.Focus()
                        ' Setting Normal restores the window if it was minimised.
                        miForm.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            'Si hemos llegado hasta aqui creamos el formulario  "MBEP"
            Dim formulario As New belvovia.catalogo.frmAlmacenREG(almacenMBEP.getAlmacen, "MBEP", 0, Nothing)
            formulario.MdiParent = Me.ParentForm
            formulario.Show()
            formulario.Focus()
        Else
            'Lanzamos el formulario como una ventan dependiente del formulario actual 
            Dim formulario As New belvovia.catalogo.frmAlmacenREG(almacenMBEP.getAlmacen, "MBEP", 9, Nothing)
            formulario.ShowDialog()
            formulario.Focus()
            formulario.Dispose()
        End If
    End Sub
#End Region

#Region "llamada Proyecto"
    ''' <summary>
    ''' Acts only when the caller is frmProyecto. It copies columns D, VZU, AP, LWAst, LWAab, DS,
    ''' ZSQ and MOTOR into the controls and then calls Calcula.
    ''' </summary>
    Public Sub lanzame(ByVal laLinea As DataRow)
        ' Ponemos los datos

        If llamado.Name = "frmProyecto" Then
            txtDiam.SelectedItem = laLinea("D").ToString
            ' "#,##0" adds group separators, for example 1500 becomes "1,500" under a comma
            ' culture. "#0" on the LWA values rounds, so 72.6 shows as 73.
            txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
            txtApt.Text = Format(CInt(laLinea("AP").ToString), "##0")
            txtLwaST.Text = Format(CDbl(laLinea("LWAst").ToString), "#0")
            txtLwaAB.Text = Format(CDbl(laLinea("LWAab").ToString), "#0")
            ' Only the exact texts "DS" and "ZSQ" select the "yes" buttons (case-insensitive under
            ' Option Compare Text); any other value selects "no".
            If laLinea("DS").ToString = "DS" Then
                btnDSsi.Checked = True
            Else
                btnDSno.Checked = True
            End If
            If laLinea("ZSQ").ToString = "ZSQ" Then
                btnZSQsi.Checked = True
            Else
                btnZSQno.Checked = True
            End If

            cmbMotor.SelectedValue = CInt(laLinea("MOTOR").ToString)
            ' Lanzamos el cálculo
            Calcula()

        End If
    End Sub
#End Region
#Region "Energy"

    ''' <summary>
    ''' The order matters: the tables must be loaded and the lists reset before either panel routine
    ''' reads calor.Rows and frio.Rows at the list indexes.
    ''' </summary>
    Public Sub sacaRegulacion(ByVal lin As DataRow)
        llenalistas(lin, frio, calor)
        inicalor(calor)
        inifrio(frio)

        If ultCaudal = 0 Then
            lanzaTodoEikaC(frio, calor)
        Else
            lanzaTodoEikaV(frio, calor)
        End If
    End Sub

    ''' <summary>
    ''' Because the parameters are ByRef, sacaRegulacion's call replaces the class-level frio and
    ''' calor tables with the Leitwert results for width D.
    ''' </summary>
    Public Sub llenalistas(ByVal lin As DataRow, ByRef frio As DataTable, ByRef calor As DataTable)
        Dim Ancho As Integer
        Ancho = lin("D").ToString
        calor = eikMBEP.Leitwert(Ancho, "C")
        frio = eikMBEP.Leitwert(Ancho, "F")
    End Sub

    ''' <summary>
    ''' The list gets a single entry. Its SelectedIndex is later used as a row index into calor, so
    ''' with this one item, row 0 is read. inifrio does the same for frio.
    ''' </summary>
    Public Sub inicalor(ByVal calor As DataTable)
        lCalor.Items.Clear()
        lCalor.Items.Add("12")
        lCalor.SelectedIndex = 0
    End Sub

    Private Sub pnTotal_Paint(sender As Object, e As PaintEventArgs) Handles pnTotal.Paint

    End Sub

    Public Sub inifrio(ByVal frio As DataTable)
        lFrio.Items.Clear()
        lFrio.Items.Add("12")
        lFrio.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Returns Vzu as a rounded percentage of Qnenn; 680 over 1000 gives 68. Math.Round uses
    ''' banker's rounding, so 68.5 gives 68. A Qnenn of 0 yields a non-finite quotient, and the
    ''' Integer conversion then throws an OverflowException.
    ''' </summary>
    Public Function tpRel(ByVal Vzu As Integer, ByVal Qnenn As Integer) As Integer
        tpRel = Math.Round((Vzu * 100) / Qnenn, 0)
    End Function

    ''' <summary>
    ''' A list change re-runs whichever panel routine ultCaudal selects, using the tables already
    ''' loaded.
    ''' </summary>
    Private Sub lFC_Click(sender As Object, e As EventArgs) Handles lCalor.SelectionChangeCommitted, lFrio.SelectionChangeCommitted
        If ultCaudal = 0 Then
            lanzaTodoEikaC(frio, calor)
        Else
            lanzaTodoEikaV(frio, calor)
        End If
    End Sub


    ''' <summary>
    ''' Clears both panels first, so no stale value remains if a later step throws. The bounds come
    ''' from TaDiam with ultVsMin/ultVsMax when ultCalculo is 1; otherwise they come from
    ''' ultVzuMin/ultVzuMax.
    ''' </summary>
    Public Sub lanzaTodoEikaC(ByVal frio As DataTable, ByVal calor As DataTable)

        Dim VzuMax, VzuMin As Integer
        txtNwC.Text = ""
        txtVzuMaxC.Text = ""
        txtVzuMinC.Text = ""
        txtTPmaxC.Text = ""
        txtTPminC.Text = ""
        txtQnennC.Text = ""
        txtLeitC.Text = ""
        txtVzuMaxV.Text = ""
        txtVzuMinV.Text = ""
        txtTPmaxV.Text = ""
        txtTPminV.Text = ""
        txtQnennV.Text = ""
        txtLeitV.Text = ""
        VzuMax = 0
        If ultCalculo = 1 Then
            VzuMin = calGen.VVarea(Math.PI * Math.Pow(CInt(TaDiam.Text) - 3, 2) / 4, ultVsMin, 0)
            VzuMax = calGen.VVarea(Math.PI * Math.Pow(CInt(TaDiam.Text) - 3, 2) / 4, ultVsMax, 0)
        Else
            VzuMin = ultVzuMin
            VzuMax = ultVzuMax
        End If

        ' Calor  - Vel. max   - Vel. mín
        txtNwC.Text = TaDiam.Text
        ' txtVzuMaxC holds Qnenn itself, so txtTPmaxC is always 100 for any nonzero Qnenn.
        txtVzuMinC.Text = VzuMax
        txtVzuMaxC.Text = calor.Rows(lCalor.SelectedIndex)("Qnenn")

        ' Calor modelo
        txtQnennC.Text = calor.Rows(lCalor.SelectedIndex)("Qnenn")
        ' Calor leistwert
        txtLeitC.Text = calor.Rows(lCalor.SelectedIndex)("Leitwert")
        txtTPminC.Text = tpRel(CInt(txtVzuMinC.Text), CInt(txtQnennC.Text))
        txtTPmaxC.Text = tpRel(CInt(txtVzuMaxC.Text), CInt(txtQnennC.Text))

        ' Frio
        txtNwC.Text = TaDiam.Text
        ' The V panel runs from 0 to VzuMax plus 5 percent, for example 1000 to 1050, so txtTPminV
        ' is always 0.
        txtVzuMinV.Text = 0
        txtVzuMaxV.Text = Math.Round(VzuMax * 1.05)
        txtQnennV.Text = frio.Rows(lFrio.SelectedIndex)("Qnenn")
        txtLeitV.Text = frio.Rows(lFrio.SelectedIndex)("Leitwert")
        txtTPminV.Text = tpRel(CInt(txtVzuMinV.Text), CInt(txtQnennV.Text))
        txtTPmaxV.Text = tpRel(CInt(txtVzuMaxV.Text), CInt(txtQnennV.Text))

        'Vemos si los TP están dentro de limites...en los dos casos
        txtNwC.ForeColor = Color.FromArgb(0, 0, 254)
        txtVzuMaxC.ForeColor = Color.FromArgb(0, 0, 254)
        txtVzuMinC.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmaxC.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPminC.ForeColor = Color.FromArgb(0, 0, 254)
        txtQnennC.ForeColor = Color.FromArgb(0, 0, 254)
        txtLeitC.ForeColor = Color.FromArgb(0, 0, 254)
        txtVzuMaxV.ForeColor = Color.FromArgb(0, 0, 254)
        txtVzuMinV.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmaxV.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPminV.ForeColor = Color.FromArgb(0, 0, 254)
        txtQnennV.ForeColor = Color.FromArgb(0, 0, 254)
        txtLeitV.ForeColor = Color.FromArgb(0, 0, 254)

        ' CALOR
        If txtTPminC.Text < 64 Or txtTPminC.Text > 85 Then   'Rango 64%-85%
            txtNwC.ForeColor = Color.FromArgb(250, 0, 51)
            txtVzuMaxC.ForeColor = Color.FromArgb(250, 0, 51)
            txtVzuMinC.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPmaxC.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPminC.ForeColor = Color.FromArgb(250, 0, 51)
            txtQnennC.ForeColor = Color.FromArgb(250, 0, 51)
            txtLeitC.ForeColor = Color.FromArgb(250, 0, 51)

        End If
        ' FRIO
        If txtTPmaxV.Text < 64 Or txtTPmaxV.Text > 85 Then   'Rango 64%-85%
            txtVzuMaxV.ForeColor = Color.FromArgb(250, 0, 51)
            txtVzuMinV.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPmaxV.ForeColor = Color.FromArgb(250, 0, 51)
            txtTPminV.ForeColor = Color.FromArgb(250, 0, 51)
            txtQnennV.ForeColor = Color.FromArgb(250, 0, 51)
            txtLeitV.ForeColor = Color.FromArgb(250, 0, 51)
        End If
    End Sub

#End Region
End Class
