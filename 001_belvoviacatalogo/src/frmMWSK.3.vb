' Sets up a calculation form: on load it wires a timer, loads translations, lays out the option
' panels, fills the option combos and applies any initial data. The combo fillers go through the
' base IniCombo, and NBSaction, taken from Origen, removes the MWK type and the LL and LB
' executions. The calculation combo decides which result field is bolded and whether the variable
' panels show, with reducido keeping pnRI hidden in every case. Option Compare Text makes the =
' and <> string comparisons here case-insensitive.
Option Compare Text

Imports belvovia.datos.Aplicacion

Partial Public Class frmMWSK
    Inherits belvovia.controles.frmBaseA

#Region "   > Combos y textos <"

    Private Sub frmMWSK_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' TimerFired is attached to t.Elapsed right after this, and with the check off WinForms
        ' raises no cross-thread exception when that handler touches controls from another thread.
        Control.CheckForIllegalCrossThreadCalls = False

        AddHandler t.Elapsed, AddressOf TimerFired

        If reducido Then pnRI.Visible = False

        ' Linear wins when both BIM flags are set, and neither flag passes an empty string, which
        ' hides tsBIM.
        Me.tsMenuBIMCheck(If(belvovia.controles.superFrm.withBIMLinear, "Linear", If(belvovia.controles.superFrm.withBIMTrimble, "Trimble", "")))

        ' String.Contains is ordinal, so only an exact-case "NBS" in Origen turns on the reduced
        ' option set.
        NBSaction = If(Origen.Contains("NBS"), True, False)

        iModel = New PelnoNia.Silenciadores.ClsMWSK With {.Idioma = _idioma}

        spcGrande.SplitterDistance = 240

        ' The language table must exist before CargarIdiomas, which reads its list for captions
        ' and tooltips.
        Me.idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(Me._idioma, Me.Name)

        Me.CargarIdiomas()

        Call Me.iniciaCapas(Me.spcGrande.Panel1)

        Call Botonera.VB_Load()

        MyBase.Tabulame(kTabControles)

        resetForm()

        If IsNothing(Me.Parent) Then Me.MinimizeBox = False

        If (Not IsNothing(Me.llamado) AndAlso TypeName(Me.llamado) = "frmProyecto") Or reducido Then tsSD.Enabled = False

        If Not IsNothing(datosIni) Then
            lanzame(datosIni)
            datosIni.Delete()
        End If

    End Sub

    ''' <summary>
    ''' Any failure while translating is reported through msgError under "Tecnico" and does not stop
    ''' the load.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            MyBase.revisaIdioma(Me, Me.idiomaForm.getListadoDT)
            MyBase.revisaTT(Me, Me.idiomaForm.getListadoDT)
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only the direct children of pnl are checked, and only panels with a non-empty Tag are moved.
    ''' A Nothing Tag compares equal to "" and is skipped. The image panel gets 574 pixels of height
    ''' and every other tagged panel gets 290.
    ''' </summary>
    Private Sub iniciaCapas(ByVal pnl As Control)
        Dim ctrl As Control

        For Each ctrl In pnl.Controls
            If TypeOf ctrl Is Panel Then
                If CType(ctrl, Panel).Tag <> "" Then
                    CType(ctrl, Panel).Location = New Point(4, 22)
                    If CType(ctrl, Panel).Name = "spnImg" Then
                        CType(ctrl, Panel).Size = New Size(982, 574)
                    Else
                        CType(ctrl, Panel).Size = New Size(982, 290)
                    End If
                End If
            End If
        Next
    End Sub

#End Region

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged

        If spnImg.Visible Then
            ' The minimum size is cleared first because 572 could break the 25-pixel Panel2
            ' minimum, and the SplitContainer would reject the distance.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            ' The distance is set first, then Panel2MinSize goes back to the designer's default
            ' of 25.
            spcGrande.Panel2MinSize = 25

        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, picSD.Paint, spnImg.Paint, spnResultado.Paint

        ' Pintamos del lienzo
        Using lapiz As New System.Drawing.Pen(Color.DarkGray, 2)
            ' A 2-pixel pen on a rectangle inset by 1 keeps the border inside the control, so a
            ' 100x50 panel gets a frame at 1,1 sized 98x48. Width and Height are resolved
            ' late-bound on sender.
            e.Graphics.DrawRectangle(lapiz, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using

    End Sub

#Region "   > Funciones combos <"

    ''' <summary>
    ''' MWS is always offered and is the default, and MWK is added only outside NBS mode.
    ''' </summary>
    Public Sub IniCmbTipo()
        Dim lista As New List(Of controles.comun.cmbItems)
        Try
            lista.Add(New controles.comun.cmbItems("MWS", ""))
            If NBSaction = False Then
                lista.Add(New controles.comun.cmbItems("MWK", ""))
            End If
            Call MyBase.IniCombo(cmbTipo, lista, "MWS")
        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbEjecucion(Optional modelo As String = "OB")
        Dim lista As New List(Of belvovia.controles.comun.cmbItems)

        Try

            ' The old binding is released before IniCombo binds the new list.
            cmbEjecucion.DataSource = Nothing

            lista.Add(New controles.comun.cmbItems("OB", ""))
            lista.Add(New controles.comun.cmbItems("MB", ""))
            If NBSaction = False Then
                lista.Add(New controles.comun.cmbItems("LL", ""))
            End If
            If NBSaction = False Then
                lista.Add(New controles.comun.cmbItems("LB", ""))
            End If

            ' The requested model is kept only if it is in the list, otherwise the first entry is
            ' used. In NBS mode a request for "LL" finds only OB and MB and falls back to OB.
            Call MyBase.IniCombo(cmbEjecucion, lista, If(lista.Exists(Function(x) x.ID = modelo), modelo, lista(0).ID))
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbL()
        Dim Medidas() As String

        Try
            cmbL.Items.Clear()
            Medidas = iModel.getMedidas(NBSaction)
            cmbL.Items.AddRange(Medidas)
            ' An empty measure array makes this index invalid, and the exception is reported
            ' through msgError.
            cmbL.SelectedIndex = 0
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbSalto()
        Dim lista As New List(Of controles.comun.cmbItems)
        Try
            lista.Add(New controles.comun.cmbItems("10", ""))
            lista.Add(New controles.comun.cmbItems("50", ""))
            lista.Add(New controles.comun.cmbItems("100", ""))

            Call MyBase.IniCombo(cmbSalto, lista, "100")

        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbMaterial()
        Dim lista As New List(Of controles.comun.cmbItems)
        Try
            lista.Add(New controles.comun.cmbItems("SV", ""))

            Call MyBase.IniCombo(cmbMaterial, lista, "SV")

        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub cmbMaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMaterial.SelectedIndexChanged
        ' Equals compares the bound value exactly, so Option Compare Text does not apply. The
        ' aerodynamic option is checked and editable only for SV, which is currently the only
        ' material offered.
        If CType(cmbMaterial, ListControl).SelectedValue.Equals("SV") Then
            Me.chkAero.Checked = True : Me.chkAero.Enabled = True
        Else
            Me.chkAero.Checked = False : Me.chkAero.Enabled = False
        End If
    End Sub


    Public Sub IniCmbPintura()
        Dim lista As New List(Of controles.comun.cmbItems)
        Try
            lista.Add(New controles.comun.cmbItems("0000", ""))

            Call MyBase.IniCombo(cmbBarniz, lista, "0000")

        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbMarco()
        Dim lista As New List(Of controles.comun.cmbItems)
        Try
            lista.Add(New controles.comun.cmbItems("M3", ""))

            Call MyBase.IniCombo(cmbMarco, lista, "M3")

        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub lst_Click(sender As Object, e As EventArgs) Handles lstB.Click, lstL.Click, lstH.Click
        ' Each click moves to the next item and wraps from the last to the first, so with three
        ' items, index 2 goes to 0. The form limits are then recalculated.
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub

    Private Sub modelo_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTipo.SelectedValueChanged
        Try
            ' Any error while loading the picture, the help page or the frame controls is
            ' swallowed without a message.
            If Origen.Contains("NBS") Then
                picSD.Image = CType(rm.GetObject("ZMWSx"), Bitmap)
            Else
                picSD.Image = CType(rm.GetObject("MWSKx"), Bitmap)
            End If

            Call Me.Navegar(String.Format("{0}HELP\{1}.mht", controles.superFrm.rutaGaleria, "MWSK"))

            ' The frame selector is shown only for the MWS type.
            If CType(cmbTipo, ListControl).SelectedValue = "MWS" Then
                lblMarco.Visible = True   'Muestra control de marco
                cmbMarco.Visible = True
            Else
                lblMarco.Visible = False   'Esconde control de marco
                cmbMarco.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbCalculo()
        Dim lista As New List(Of controles.comun.cmbItems)
        Try
            ' IDs 1 to 4 match the four result fields bolded in cmbCalculo_Changed, and 0 is the
            ' translated "AT" entry, which hides the variable panels.
            lista.Add(New controles.comun.cmbItems(1, "Vzu"))
            lista.Add(New controles.comun.cmbItems(2, "Vs"))
            lista.Add(New controles.comun.cmbItems(3, "Apt"))
            lista.Add(New controles.comun.cmbItems(4, "Lwa"))
            lista.Add(New controles.comun.cmbItems(0, IdiomaObj("AT", idiomaForm.getListadoDT)))

            Call MyBase.IniCombo(cmbCalculo, lista, 1)

        Catch ex As Exception
            objError.MsgAnexo = "VREX"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged

        ' revisacalculos resets all four fonts to normal, so it must run before the Select bolds
        ' the chosen field, or the bold would be undone.
        revisacalculos(Not CType(cmbCalculo, ListControl).SelectedValue = "0")

        Select Case CType(cmbCalculo, ListControl).SelectedValue
            Case 1 : txtVzu.Font = fuenteNegrita
            Case 2 : txtVs.Font = fuenteNegrita
            Case 3 : txtApt.Font = fuenteNegrita
            Case 4 : txtLwa.Font = fuenteNegrita
        End Select
    End Sub

    ''' <summary>
    ''' Shared fonts are created once and reused for every instance and every selection change.
    ''' </summary>
    Private Shared ReadOnly fuenteNormal As New Font("Tahoma", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
    Private Shared ReadOnly fuenteNegrita As New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' Shows or hides the input and result panels. When hiding, it zeroes every band and result
    ''' field, each in its own display pattern: "#0.0" gives "0.0" and "##0" gives "0".
    ''' </summary>
    Public Sub revisacalculos(estado As Boolean)
        pnVars.Visible = estado
        pnRI.Visible = estado
        txtVzu.Font = fuenteNormal
        txtVs.Font = fuenteNormal
        txtApt.Font = fuenteNormal
        txtLwa.Font = fuenteNormal
        If Not estado Then
            txt63i.Text = Format(0, "##0")
            txt125i.Text = Format(0, "##0")
            txt250i.Text = Format(0, "##0")
            txt500i.Text = Format(0, "##0")
            txt1000i.Text = Format(0, "##0")
            txt2000i.Text = Format(0, "##0")
            txt4000i.Text = Format(0, "##0")
            txt8000i.Text = Format(0, "##0")
            txtPOI.Text = Format(0, "##0")
            txtVzu.Text = Format(0, "#,##0")
            txtApt.Text = Format(0, "##0")
            txtVc.Text = Format(0, "#0.0")
            txtVs.Text = Format(0, "#0.0")
            txtLwa.Text = Format(0, "##0")
        End If

        ' In reduced mode pnRI stays hidden even when estado is True.
        If reducido Then pnRI.Visible = False

    End Sub

    ''' <summary>
    ''' The comparison ignores case. Linear shows the BIM menu and hides the SD, project, store and
    ''' document items. Trimble only shows the BIM menu and leaves the rest as they are, and any
    ''' other value hides it.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Dim tipoB As String = TipoBIM.ToUpper
        If tipoB = "Linear".ToUpper Then
            tsBIM.Visible = True
            tsSD.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
        ElseIf tipoB = "Trimble".ToUpper Then
            tsBIM.Visible = True
        Else
            tsBIM.Visible = False
        End If
    End Sub

#End Region

End Class
