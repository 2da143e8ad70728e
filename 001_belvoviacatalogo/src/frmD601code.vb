' Lets the user edit a product code of 23 dash-separated segments, one combo per segment, and
' writes the result back into the D601DTO passed to the constructor. On load, the stored code DTO
' fills the combos. Some are fixed to their one current value; others offer lists whose choices
' depend on sibling combos (NL, Instalacion, Remate, Variante, LG). Every value change rebuilds
' the code string with codigoOn, which also re-parses it into _codigoDTO, shows it in xCode and
' copies it straight into the product. A change to xCode then looks up the matching description.
' OK checks the LG length against a minimum from D601LminServices and against 3000 before
' committing the DTO, code and text, while Exit restores the values saved at load. Option Compare
' Text makes the = string comparisons in this file case-insensitive, including the ID lookups.
Option Compare Text
Imports SelroLix.D601
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion

Public Class frmD601code
    Inherits frmBaseA
    ''' <summary>
    ''' Result flag for the caller: True only after OK commits; False after Exit or a failed load.
    ''' </summary>
    Public estado As Boolean = False
    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' Replaced by a new instance on every LMIN call, so the DTO it holds is always the one last
    ''' passed to LMIN.
    ''' </summary>
    Protected iLmin As ID601LminServices = New D601LminServices
    ''' <summary>
    ''' Replaced in Load by an instance carrying the form's language, which sacaTexto then uses for
    ''' descriptions.
    ''' </summary>
    Protected iModel As ID601TextoService = New D601TextosService
    ''' <summary>
    ''' Language code taken from the inherited or module-level idioma when the form is constructed.
    ''' </summary>
    Dim _idioma As String = idioma
    ''' <summary>
    ''' Product being edited in place; its CODIGO changes live as combos change, which is why Exit
    ''' has to restore it.
    ''' </summary>
    Protected _product As D601DTO
    ''' <summary>
    ''' Latest DTO parsed from the composed code; codigoOn refreshes it and LMIN reads it to compute
    ''' the LG minimum.
    ''' </summary>
    Dim _codigoDTO As D601CodigoDTO
    ''' <summary>
    ''' Snapshot of the product's code DTO and code string at load, written back by btnExit_Click on
    ''' cancel.
    ''' </summary>
    Dim _codigoOldDTO As D601CodigoDTO
    Dim _codigoOld As String
    ''' <summary>
    ''' Lower bound for LG, checked by RevisaLG; a length above it also unlocks the L and R options
    ''' in IniCmbProlongacion.
    ''' </summary>
    Dim _LGmin As Integer
    ''' <summary>
    ''' Chains to the parameterless constructor so the designer controls exist, then keeps the
    ''' product that Load reads.
    ''' </summary>
    Public Sub New(ByRef d601 As D601DTO)
        Me.New()
        Me._product = d601
    End Sub

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()
    End Sub

    Private Sub frmD601code_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Form setup and initial fill; failures are reported through msgError and the form stays
        ' open.
        Try
            ' Lets Exit take focus without first validating the control being left, such as an
            ' out-of-range cmbLG.
            btnExit.CausesValidation = False
            ' Set before clsIdiomas is built, because the translation list is looked up by this
            ' form name.
            Me.Name = "frmD601Code"
            iModel = New D601TextosService With {.Idioma = Me._idioma}
            idiomaForm = New clsIdiomas(_idioma, Me.Name)
            CargarIdiomas()
            ' Texts are translated first; with no product to edit there is nothing to show, so the
            ' form closes.
            If IsNothing(_product) Then
                Me.Close()
                Exit Sub
            End If
            _codigoOldDTO = _product.CODIGODTO
            _codigoOld = _product.CODIGO
            _codigoDTO = _product.CODIGODTO
            ' The LG minimum depends on the loaded code; cmbLG gets it as its own lower limit.
            _LGmin = LMIN(_codigoDTO)
            cmbLG.limiteMinimo = _LGmin
            empieza(_codigoDTO)
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "D601"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub frmD601code_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Clears the text selection in xCode, so the composed code is not shown highlighted when
        ' the form appears.
        xCode.SelectionLength = 0
    End Sub

#Region "carga"
    ''' <summary>
    ''' Applies translated captions and tooltips from the language list, then uses miTitulo's text
    ''' as the window title. Errors are reported but do not stop the load.
    ''' </summary>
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

    ''' <summary>
    ''' Fills every combo from a code DTO. The order matters: Variante reads NL, Instalacion and
    ''' Remate; Prolongacion reads LG; Retorno and BocaRetorno read Variante; Condensados reads
    ''' Instalacion. The variant change handler resets Retorno and BocaRetorno to their first item,
    ''' so those two are filled from the DTO only after Variante. Any exception clicks Exit, which
    ''' restores and closes.
    ''' </summary>
    Public Sub empieza(ByVal cod As D601CodigoDTO)
        Try
            'D601
            IniCmbGama(cod.Gama)
            IniCmbModelo(cod.Modelo)
            IniCmbViasImpulsion(cod.ViasImpulsion)
            IniCmbNL(cod.NL)
            IniCmbModeloTobera(cod.ModeloTobera)
            IniCmbInstalacion(cod.Instalacion)
            IniCmbAcabadoBateria(cod.AcabadoBateria)
            IniCmbPosicionCnxH(cod.PosicionCnxH)
            IniCmbAnchura(cod.Anchura)
            IniCmbRemate(cod.Remate)
            IniCmbVariante(cod.Variante)
            IniCmbLG(cod.LG)
            IniCmbProlongacion(cod.Prolongacion)
            IniCmbRejilla(cod.Rejilla)
            IniCmbColorElementos(cod.ColorElementos)
            IniCmbColorCarcasa(cod.ColorCarcasa)
            IniCmbPosicionBoca(cod.PosicionBoca)
            IniCmbBocaAire(cod.BocaAire)
            IniCmbRetorno(cod.Retorno)
            IniCmbBocaRetorno(cod.BocaRetorno)
            IniCmbFiltro(cod.Filtro)
            IniCmbLamas(cod.Lamas)
            IniCmbCondensados(cod.Condensados)
            ' Handlers are wired only after every combo is filled, so the fill does not rebuild
            ' the code after each combo. A single explicit call then builds the initial code.
            AddHandlersD601()
            cmb_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            Me.btnExit.PerformClick()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Gama, Modelo, ViasImpulsion, NL, ModeloTobera, Instalacion and PosicionBoca each get a
    ''' one-item list holding the stored value, so the user cannot change them here.
    ''' </summary>
    Public Sub IniCmbGama(gama As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(gama, ""))
            IniCombo(cmbGama, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbModelo(modelo As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(modelo, ""))
            IniCombo(cmbModelo, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbViasImpulsion(viasImpulsion As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(viasImpulsion, ""))
            IniCombo(cmbViasImpulsion, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbNL(nl As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(nl, ""))
            IniCombo(cmbNL, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbModeloTobera(modeloTobera As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(modeloTobera, ""))
            IniCombo(cmbModeloTobera, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbInstalacion(instalacion As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(instalacion, ""))
            IniCombo(cmbInstalacion, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbAcabadoBateria(acabadoBateria As String)
        Try
            ' Inserting "1" at index 1 gives the order "0", "1", "A"; an unknown value falls back
            ' to "0".
            Dim datos As New List(Of cmbItems) From {New cmbItems("0", ""), New cmbItems("A", "")}
            datos.Insert(1, New cmbItems("1", ""))
            IniCombo(cmbAcabadoBateria, datos, If(datos.Exists(Function(x) x.ID = acabadoBateria), acabadoBateria, datos.First.ID))
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbPosicionCnxH(posicion As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("0", ""), New cmbItems("L", ""), New cmbItems("R", "")}
            ' An unknown position falls back to datos(1), "L", not to the first item.
            IniCombo(cmbPosicionCnxH, datos, If(datos.Exists(Function(x) x.ID = posicion), posicion, datos(1).ID))
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbAnchura(anchura As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("B1", ""), New cmbItems("B2", ""), New cmbItems("B3", ""), New cmbItems("B4", ""), New cmbItems("B5", ""), New cmbItems("B6", "")}
            ' An unknown width falls back to datos(2), "B3".
            IniCombo(cmbAnchura, datos, If(datos.Exists(Function(x) x.ID = anchura), anchura, datos(2).ID))

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbRemate(remate As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("0", ""), New cmbItems("Z", ""), New cmbItems("L", ""), New cmbItems("R", "")}
            ' An unknown value falls back to datos(1), "Z".
            IniCombo(cmbRemate, datos, If(datos.Exists(Function(x) x.ID = remate), remate, datos(1).ID))
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' V3 depends on Remate, so the variant list is rebuilt, keeping the current variant if it is
    ''' still offered and otherwise falling back to V0.
    ''' </summary>
    Private Sub cmbRemate_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbRemate.SelectedValueChanged
        IniCmbVariante(cmbVariante.SelectedValue)
    End Sub

    ''' <summary>
    ''' V0 is always offered. V1 and V2 need NL below 30, except NL "27" with an Instalacion
    ''' containing "A". V3 needs NL below 27, except NL "24" with Remate "Z". V4 and V5 need NL
    ''' below 27, except NL "24" with "A" in Instalacion. Example: NL "24", Instalacion with "A",
    ''' Remate "Z" gives V0, V1, V2. A non-numeric NL makes CInt throw, and the list is left
    ''' unchanged.
    ''' </summary>
    Public Sub IniCmbVariante(variante As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems("V0", ""))
            If CInt(cmbNL.SelectedValue) < 30 And Not (cmbNL.SelectedValue.Equals("27") AndAlso cmbInstalacion.SelectedValue.ToString.Contains("A")) Then
                datos.Add(New cmbItems("V1", ""))
            End If
            If CInt(cmbNL.SelectedValue) < 30 And Not (cmbNL.SelectedValue.Equals("27") AndAlso cmbInstalacion.SelectedValue.ToString.Contains("A")) Then
                datos.Add(New cmbItems("V2", ""))
            End If
            If CInt(cmbNL.SelectedValue) < 27 And Not (cmbNL.SelectedValue.Equals("24") And cmbRemate.SelectedValue.Equals("Z")) Then
                datos.Add(New cmbItems("V3", ""))
            End If
            If CInt(cmbNL.SelectedValue) < 27 And Not (cmbNL.SelectedValue.Equals("24") AndAlso cmbInstalacion.SelectedValue.ToString.Contains("A")) Then
                datos.Add(New cmbItems("V4", ""))
            End If
            If CInt(cmbNL.SelectedValue) < 27 And Not (cmbNL.SelectedValue.Equals("24") AndAlso cmbInstalacion.SelectedValue.ToString.Contains("A")) Then
                datos.Add(New cmbItems("V5", ""))
            End If
            IniCombo(cmbVariante, datos, If(datos.Exists(Function(x) x.ID = variante), variante, datos.First.ID))
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Passing "" means the current return choices never survive a variant change: both combos
    ''' reset to their first item.
    ''' </summary>
    Private Sub cmbVariante_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVariante.SelectedValueChanged
        Try
            IniCmbRetorno("")
            IniCmbBocaRetorno("")
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Runs only on user-committed changes to Remate or Variante. It rebuilds the code so the
    ''' minimum LG is recomputed for the new DTO, resets LG to that minimum when the current length
    ''' fails the check, and then rebuilds Prolongacion against the new bound.
    ''' </summary>
    Private Sub cmbRemateVariante_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVariante.SelectionChangeCommitted, cmbRemate.SelectionChangeCommitted
        Try
            codigoOn()
            _LGmin = LMIN(_codigoDTO)
            cmbLG.limiteMinimo = _LGmin
            If Not RevisaLG() Then IniCmbLG(_LGmin)
            IniCmbProlongacion(cmbProlongacion.SelectedValue)
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Only sets the text; once handlers are wired, cmbLG's TextChanged rebuilds the code.
    ''' </summary>
    Public Sub IniCmbLG(lg As String)
        Try
            cmbLG.Text = lg
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub cmbLG_Leave(sender As Object, e As EventArgs) Handles cmbLG.Leave
        ' The list is rebuilt keeping the current choice when it is still offered.
        If RevisaLG() Then IniCmbProlongacion(cmbProlongacion.SelectedValue)
    End Sub
    ''' <summary>
    ''' "M" is always offered; "L" and "R" only when LG is strictly above _LGmin. Example with
    ''' _LGmin 600: LG "600" gives only M, and LG "800" gives M, L, R. A non-numeric LG makes CInt
    ''' throw, leaving the list unchanged.
    ''' </summary>
    Public Sub IniCmbProlongacion(Optional standar As String = "")
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems("M", ""))
            If CInt(cmbLG.Text) > _LGmin Then datos.Add(New cmbItems("L", ""))
            If CInt(cmbLG.Text) > _LGmin Then datos.Add(New cmbItems("R", ""))
            IniCombo(cmbProlongacion, datos, If(datos.Exists(Function(x) x.ID = standar), standar, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbRejilla(rejilla As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("SR", ""), New cmbItems("SQ", ""), New cmbItems("RE", ""), New cmbItems("OB", ""), New cmbItems("PA", "")}
            ' Rejilla, ColorCarcasa, Filtro and Lamas fall back to their first item for an unknown
            ' value.
            IniCombo(cmbRejilla, datos, If(datos.Exists(Function(x) x.ID = rejilla), rejilla, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbColorElementos(color As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("1", ""), New cmbItems("2", ""), New cmbItems("3", ""), New cmbItems("4", "")}
            ' An unknown colour falls back to datos(1), "2".
            IniCombo(cmbColorElementos, datos, If(datos.Exists(Function(x) x.ID = color), color, datos(1).ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbColorCarcasa(color As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("0", ""), New cmbItems("1", ""), New cmbItems("2", ""), New cmbItems("3", ""), New cmbItems("4", "")}
            IniCombo(cmbColorCarcasa, datos, If(datos.Exists(Function(x) x.ID = color), color, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbPosicionBoca(posicionBoca As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(posicionBoca, ""))
            IniCombo(cmbPosicionBoca, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Offers the stored value plus one paired option for "1" to "4": "1" adds 5, "2" adds 6, "3"
    ''' adds 7, "4" adds 8. Any other value gives a one-item list.
    ''' </summary>
    Public Sub IniCmbBocaAire(bocaAire As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(bocaAire, ""))
            If bocaAire.Equals("1") Then
                datos.Add(New cmbItems(5, ""))
            End If
            If bocaAire.Equals("2") Then
                datos.Add(New cmbItems(6, ""))
            End If
            If bocaAire.Equals("3") Then
                datos.Add(New cmbItems(7, ""))
            End If
            If bocaAire.Equals("4") Then
                datos.Add(New cmbItems(8, ""))
            End If
            IniCombo(cmbBocaAire, datos, "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbRetorno(retorno As String)
        Try
            Dim datos As New List(Of cmbItems)
            ' Checks the variant against the text "V0,V3": V0 or V3 gives only "A0", any other
            ' variant gives A1 to A3. A Nothing variant makes Contains throw, and the combo keeps
            ' its old list.
            If "V0,V3".Contains(cmbVariante.SelectedValue) Then
                datos.Add(New cmbItems("A0", ""))
            Else
                datos.Add(New cmbItems("A1", ""))
                datos.Add(New cmbItems("A2", ""))
                datos.Add(New cmbItems("A3", ""))
            End If
            IniCombo(cmbRetorno, datos, If(datos.Exists(Function(x) x.ID = retorno), retorno, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbBocaRetorno(boca As String)
        Try
            Dim datos As New List(Of cmbItems)
            ' Same variant test as IniCmbRetorno: V0 or V3 gives only "0", other variants give "1"
            ' to "8".
            If "V0,V3".Contains(cmbVariante.SelectedValue) Then
                datos.Add(New cmbItems("0", ""))
            Else
                datos.Add(New cmbItems("1", ""))
                datos.Add(New cmbItems("2", ""))
                datos.Add(New cmbItems("3", ""))
                datos.Add(New cmbItems("4", ""))
                datos.Add(New cmbItems("5", ""))
                datos.Add(New cmbItems("6", ""))
                datos.Add(New cmbItems("7", ""))
                datos.Add(New cmbItems("8", ""))
            End If
            IniCombo(cmbBocaRetorno, datos, If(datos.Exists(Function(x) x.ID = boca), boca, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    Public Sub IniCmbFiltro(filtro As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("C0", ""), New cmbItems("C3", ""), New cmbItems("CS", ""), New cmbItems("CA", "")}
            IniCombo(cmbFiltro, datos, If(datos.Exists(Function(x) x.ID = filtro), filtro, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Public Sub IniCmbLamas(lamas As String)
        Try
            Dim datos As New List(Of cmbItems) From {New cmbItems("L0", ""), New cmbItems("L1", ""), New cmbItems("L2", ""), New cmbItems("L3", ""), New cmbItems("L4", "")}
            IniCombo(cmbLamas, datos, If(datos.Exists(Function(x) x.ID = lamas), lamas, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' The stored value is always added first, so it is always the selection. Q3 and Q4 are added
    ''' only when the Instalacion value contains no "A".
    ''' </summary>
    Public Sub IniCmbCondensados(condensados As String)
        Try
            Dim datos As New List(Of cmbItems)
            datos.Add(New cmbItems(condensados, ""))
            If Not cmbInstalacion.SelectedValue.ToString.Contains("A") Then
                datos.Add(New cmbItems("Q3", ""))
            End If
            If Not cmbInstalacion.SelectedValue.ToString.Contains("A") Then
                datos.Add(New cmbItems("Q4", ""))
            End If
            IniCombo(cmbCondensados, datos, If(datos.Exists(Function(x) x.ID = condensados), condensados, datos.First.ID))
            Exit Sub
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Joins the 23 combo values with "-" in the fixed segment order that codigoToDto expects. LG
    ''' is zero-padded to four digits, so "850" becomes "0850". The result is also parsed into
    ''' _codigoDTO. Returns Nothing if composing fails.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Dim codigo As String = String.Format("{0}-", cmbGama.SelectedValue) +
                                   String.Format("{0}-", cmbModelo.SelectedValue) +
                                   String.Format("{0}-", cmbViasImpulsion.SelectedValue) +
                                   String.Format("{0}-", cmbNL.SelectedValue) +
                                   String.Format("{0}-", cmbModeloTobera.SelectedValue) +
                                   String.Format("{0}-", cmbInstalacion.SelectedValue) +
                                   String.Format("{0}-", cmbAcabadoBateria.SelectedValue) +
                                   String.Format("{0}-", cmbPosicionCnxH.SelectedValue) +
                                   String.Format("{0}-", cmbAnchura.SelectedValue) +
                                   String.Format("{0}-", cmbRemate.SelectedValue) +
                                   String.Format("{0}-", cmbVariante.SelectedValue) +
                                   String.Format("{0}-", cmbLG.Text.PadLeft(4, "0"c)) +
                                   String.Format("{0}-", cmbProlongacion.SelectedValue) +
                                   String.Format("{0}-", cmbRejilla.SelectedValue) +
                                   String.Format("{0}-", cmbColorElementos.SelectedValue) +
                                   String.Format("{0}-", cmbColorCarcasa.SelectedValue) +
                                   String.Format("{0}-", cmbPosicionBoca.SelectedValue) +
                                   String.Format("{0}-", cmbBocaAire.SelectedValue) +
                                   String.Format("{0}-", cmbRetorno.SelectedValue) +
                                   String.Format("{0}-", cmbBocaRetorno.SelectedValue) +
                                   String.Format("{0}-", cmbFiltro.SelectedValue) +
                                   String.Format("{0}-", cmbLamas.SelectedValue) +
                                   String.Format("{0}", cmbCondensados.SelectedValue)
            _codigoDTO = codigoToDto(codigo)
            Return codigo
        Catch e As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Maps split position n to the n-th DTO field, in the same order codigoOn writes them. With
    ''' fewer than 23 segments the indexing throws and Nothing is returned; a value that itself
    ''' contains "-" shifts every later field.
    ''' </summary>
    Function codigoToDto(codigo As String) As D601CodigoDTO
        Try
            Dim separador As String() = codigo.Trim.Split("-"c)
            Dim codigoDTO As New D601CodigoDTO With {.Gama = separador(0),
                                                     .Modelo = separador(1),
                                                     .ViasImpulsion = separador(2),
                                                     .NL = separador(3),
                                                     .ModeloTobera = separador(4),
                                                     .Instalacion = separador(5),
                                                     .AcabadoBateria = separador(6),
                                                     .PosicionCnxH = separador(7),
                                                     .Anchura = separador(8),
                                                     .Remate = separador(9),
                                                     .Variante = separador(10),
                                                     .LG = separador(11),
                                                     .Prolongacion = separador(12),
                                                     .Rejilla = separador(13),
                                                     .ColorElementos = separador(14),
                                                     .ColorCarcasa = separador(15),
                                                     .PosicionBoca = separador(16),
                                                     .BocaAire = separador(17),
                                                     .Retorno = separador(18),
                                                     .BocaRetorno = separador(19),
                                                     .Filtro = separador(20),
                                                     .Lamas = separador(21),
                                                     .Condensados = separador(22)}
            Return codigoDTO
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
#End Region

#Region "Handlers"
    ''' <summary>
    ''' Every FlatComboBox inside pnCode, plus LG's typed text, triggers a code rebuild; combos
    ''' outside pnCode are not wired.
    ''' </summary>
    Private Sub AddHandlersD601()
        For Each c As FlatComboBox In pnCode.Controls.OfType(Of FlatComboBox)
            AddHandler c.SelectedValueChanged, AddressOf cmb_SelectedIndexChanged
        Next
        AddHandler cmbLG.TextChanged, AddressOf cmb_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Shows the rebuilt code and copies it into the product right away, before OK.
    ''' </summary>
    Private Sub cmb_SelectedIndexChanged(sender As Object, e As EventArgs)
        Me.xCode.Text = codigoOn()
        _product.CODIGO = xCode.Text
    End Sub


    Private Sub xCode_Change(sender As Object, e As EventArgs) Handles xCode.TextChanged
        Try
            ' A description is fetched only for a code of exactly 61 characters; any other length
            ' clears it. A failed lookup leaves the previous description.
            xDescripcion.Text = If(Me.xCode.Text.Length = 61, iModel.sacaTexto(Me.xCode.Text), "")
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        ' Restores the DTO and code held at load. estado stays False so the caller treats the dialog as
        ' cancelled.
        _product.CODIGODTO = _codigoOldDTO
        _product.CODIGO = _codigoOld
        estado = False
        Me.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' An invalid LG keeps the dialog open. Otherwise the DTO is re-parsed from the shown code, and
    ''' code and description are committed. An exception goes through Exit, so the product is
    ''' restored and estado stays False.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Try
            If Not RevisaLG() Then Exit Sub
            _product.CODIGODTO = codigoToDto(xCode.Text)
            _product.CODIGO = xCode.Text
            _product.TEXTO = xDescripcion.Text

        Catch ex As Exception
            Me.btnExit.PerformClick()
            Exit Sub
        End Try
        estado = True
        Me.Close()
        Exit Sub
    End Sub
#End Region

    ''' <summary>
    ''' Returns True straight away when Exit has focus, so cancelling does not trigger the length
    ''' check. Otherwise LG must be between _LGmin and 3000 inclusive. Example with _LGmin 600:
    ''' "550" refocuses cmbLG, shows the message with "&gt;=600 : &lt;=3000" and returns False.
    ''' Non-numeric text fails CInt and is reported the same way.
    ''' </summary>
    Private Function RevisaLG() As Boolean
        Try
            If btnExit.Focused Then Return True
            If CInt(cmbLG.Text.ToString) < _LGmin Or CInt(cmbLG.Text.ToString) > 3000 Then
                cmbLG.Focus()
                ' Thrown only to reach the catch below, which shows the message through msgError
                ' and returns False.
                Throw New Exception(String.Format("{0}  {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, ">=" & _LGmin & " : <=3000"))
            End If
            Return True
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Replaces the shared iLmin service with one built for the given DTO and returns its minimum
    ''' length.
    ''' </summary>
    Function LMIN(ByVal d601 As D601CodigoDTO) As Integer
        iLmin = New D601LminServices With {.D601 = d601}
        Return iLmin.getLmin
    End Function

End Class
