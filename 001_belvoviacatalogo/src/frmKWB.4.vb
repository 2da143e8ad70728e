' Builds the field bookkeeping for the KWB selection form and shows the diffuser result grid with
' its detail panel. Each TextBox in pnDimension becomes a cuadro entry in misCuadros, keyed by its
' upper-cased Tag, with flags e, b and c. The camfor rows name a target field and the
' comma-separated fields it depends on. revCal or revTot set c on targets whose operands are all
' set, revisa turns the flags into enabled or disabled TextBoxes, and resetCua clears b and c.
' llenaCua must run first, because every other routine reads misCuadros and camfor. Grid row
' changes and double clicks feed CARGAFICHA and almacenKWB.cargaUno.
Option Compare Text
Option Explicit On

Imports System.Data.SqlClient
Imports System.Windows.Forms.DataGrid
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports SLdlLC = ZenlaTo.Difusores.clsKWB

Partial Public Class frmKWB
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Per-field state record; it is a value type, so callers copy it out of misCuadros, change it
    ''' with mete and store it back.
    ''' </summary>
    Protected Structure cuadro
        Public nombre As String
        Public e As Boolean
        Public b As Boolean
        Public c As Boolean
        Public x As TextBox
        Public Sub mete(ByVal campo As String, ByVal ee As Boolean, ByVal bb As Boolean, ByVal cc As Boolean, ByRef xx As TextBox)
            nombre = campo
            e = ee
            b = bb
            c = cc
            x = xx
        End Sub
        ''' <summary>
        ''' Joins name and the three flags with commas, for example "ANCHO,True,False,False".
        ''' </summary>
        Public Function saca() As String
            Return nombre & "," & e & "," & b & "," & c
        End Function
    End Structure
    ''' <summary>
    ''' Marks a target as calculated when every operand has e or b set; an operand that only has c
    ''' set does not count here.
    ''' </summary>
    Public Sub revCal(ByVal sender As Object)
        For Each fila As DataRow In camfor.Rows
            Dim campo As String = fila.Item("cuadro")
            Dim f() As String = Split(fila.Item("funcion"), ",")

            Dim res As Boolean = True
            ' One failing operand is enough to reject the whole row, so the loop stops there.
            For Each ope As String In f
                Dim c As cuadro = misCuadros.Item(ope)
                If c.e = False And c.b = False Then
                    res = False
                    Exit For
                End If
            Next
            If res Then
                ' Only c changes; e, b and the TextBox are passed back unchanged, and the
                ' write-back is needed because c is a copy.
                Dim c As cuadro = misCuadros.Item(campo)
                c.mete(campo, c.e, c.b, True, c.x)
                misCuadros.Item(campo) = c
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same as revCal, but an operand that is already calculated also counts. Rows are handled in
    ''' one pass in camfor order, so a target whose operand is marked by a later row only gets
    ''' marked on a later call.
    ''' </summary>
    Public Sub revTot(ByVal sender As Object)
        For Each fila As DataRow In camfor.Rows
            Dim campo As String = fila.Item("cuadro")
            Dim f() As String = Split(fila.Item("funcion"), ",")

            Dim res As Boolean = True
            For Each ope As String In f
                Dim c As cuadro = misCuadros.Item(ope)
                If c.e = False And c.b = False And c.c = False Then
                    res = False
                    Exit For
                End If
            Next
            If res Then
                Dim c As cuadro = misCuadros.Item(campo)
                c.mete(campo, c.e, c.b, True, c.x)
                misCuadros.Item(campo) = c
            End If
        Next
    End Sub
    ''' <summary>
    ''' Disables a field that is not entered but is blocked or calculated. For example, e=False with
    ''' c=True gives a disabled box, and e=True with c=True gives an enabled one. Entries without a
    ''' TextBox are skipped.
    ''' </summary>
    Public Sub revisa()
        Try

            For Each d As DictionaryEntry In misCuadros
                If Not IsNothing(d.Value.x) Then
                    If d.Value.e <> True And (d.Value.b = True Or d.Value.c = True) Then

                        d.Value.x.Enabled = False
                    Else
                        d.Value.x.Enabled = True
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills misCuadros and then loads camfor. If a TextBox has no Tag, ToString fails, the error
    ''' is reported, and camfor is left unloaded.
    ''' </summary>
    Public Sub llenaCua()
        Try

            For Each ctlg As Control In pnDimension.Controls
                If TypeOf (ctlg) Is TextBox Then
                    Dim c As New cuadro
                    c.mete(ctlg.Tag.ToString.ToUpper, False, False, False, ctlg)
                    misCuadros.Add(ctlg.Tag.ToString.ToUpper, c)
                End If
            Next
            camfor = modelos.campofuncion("KWB")

        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Clears b and c only on fields that are targets in camfor; e is kept, and fields that appear
    ''' only as operands are left alone.
    ''' </summary>
    Public Sub resetCua()
        Try


            For Each fila As DataRow In camfor.Rows
                Dim c As cuadro = misCuadros.Item(fila.Item("cuadro"))
                c.mete(c.nombre, c.e, False, False, c.x)
                misCuadros.Item(fila.Item("cuadro")) = c
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Binds dtDifusores to the grid and rebuilds its column style. The optional columns depend on
    ''' the chosen model and on btnImpulsion, and the detail panel is then loaded for the current
    ''' row.
    ''' </summary>
    Protected Sub actSeleccion()

        Try
            If Not dtDifusores.Columns.Contains("RELLENO") Then dtDifusores.Columns.Add("RELLENO")
            dtDifusores.AcceptChanges()
            dgSeleccion.DataSource = dtDifusores
            ' The view is sorted, so rows are always taken through DefaultView.Item with
            ' CurrentRowIndex and never through Rows.
            dgSeleccion.DataSource.DefaultView.Sort = "TIPO,NW,RANURAS"
            dgSeleccion.DataSource.DefaultView.AllowNew = False

            dgSeleccion.TableStyles.Clear()

            Dim t As New DataGridTableStyle

            ' MappingName has to match the bound table's name, or the grid does not apply this
            ' style.
            t.MappingName = "DIFUSORES"
            dgSeleccion.Stilo(t, False, False)

            Dim c As miColColor

            c = New miColColor(t, "TIPO", "Mod.", "60", "I", "", "", 1)

            c = New miColColor(t, "NW", "NW", "37", "I", "", "", 1)
            If cmbModelo.SelectedItem.ToString = "KWB-D" Then
                c = New miColColor(t, "RANURAS", "R", "20", "I", "", "", 1)
            End If

            ' The header shows supply volume when btnImpulsion is checked and exhaust volume
            ' otherwise.
            c = New miColColor(t, "VZU", IIf(btnImpulsion.Checked, "Vzu.", "Vab"), "35", "D", "", "N0", 0)

            c = New miColColor(t, "LWA", "Lwa", "30", "D", "", "N0", 0)

            c = New miColColor(t, "APT", "Δpt", "30", "D", "", "N0", 0)
            ' These throw-related columns appear only in impulsion mode, matching the fields
            ' controlAire shows.
            If btnImpulsion.Checked Then
                c = New miColColor(t, "X", "x+y", "35", "D", "", "N2", 0)
                c = New miColColor(t, "VMAX", "Vmax", "35", "D", "", "N2", 0)


                c = New miColColor(t, "ATOK", "Δtok", "30", "D", "", "N1", 0)

                c = New miColColor(t, "XKR", "Xkr", "30", "D", "", "N1", 0)

                c = New miColColor(t, "I", "I", "30", "D", "", "N1", 0)

                c = New miColColor(t, "TV", "TV", "35", "D", "", "N2", 0)
            End If
            dgSeleccion.relleno(t)

            dgSeleccion.TableStyles.Add(t)

            dgSeleccion.Refresh()
            CARGAFICHA(dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)

        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Bound to MouseDown, so e.Clicks tells a single click from a double one; only a double click
    ''' acts.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgSeleccion.MouseDown
        Try
            ' Returns early on an empty table, which would otherwise fail when indexing the view.
            If dtDifusores.Rows.Count <= 0 Then
                Return
            End If
            Select Case e.Clicks
                Case 1

                Case 2
                    Dim f As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                    f.ShowDialog()
                    ' The row is handed to almacenKWB only after the user confirms the dialog with
                    ' Yes.
                    If f.DialogResult = DialogResult.Yes Then
                        almacenKWB.cargaUno(dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
                    End If
                    f.Dispose()
            End Select


        Catch ex2 As clsError
            msgError(ex2)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub


    Private Sub dgSeleccion_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            CARGAFICHA(dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row)
        Catch ex2 As clsError
            msgError(ex2)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' Fills the read-only detail boxes. CInt rounds VZU, so "1234.6" becomes 1235 and is shown as
    ''' "1,235". An empty or null value makes the conversion throw, and that error is rethrown as
    ''' objError.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            clear_taFiltro()

            taVzu.Text = Format(CInt(Lin("VZU").ToString), "#,##0")

            taLwa.Text = Format(CInt(Lin("LWA").ToString), "#0")

            taApt.Text = Format(CInt(Lin("APT").ToString), "#0")

            taX.Text = Format(CDbl(Lin("X").ToString), "#0.00")

            taVmax.Text = Format(CDbl(Lin("VMAX").ToString), "#0.00")

            taAtk.Text = Format(CDbl(Lin("ATOK").ToString), "#0.0")

            taXkr.Text = Format(CDbl(Lin("XKR").ToString), "#0.0")

            taI.Text = Format(CDbl(Lin("I").ToString), "#0.0")

            taTv.Text = Format(CDbl(Lin("TV").ToString), "#0.00")


        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Sets Enabled on each named control to si.
    ''' </summary>
    Public Sub saca(ByVal campos() As String, ByVal si As Boolean)
        For Each cp As String In campos
            FormCtrlByName(cp).Enabled = si
        Next
    End Sub
    ''' <summary>
    ''' Switches the volume label image, zeroes every throw field (for example Format(0,"#0.00")
    ''' gives "0.00"), and shows or hides them together with their labels.
    ''' </summary>
    Public Sub controlAire(ByVal muestra As Boolean)

        If muestra Then
            lblVzu.Image = My.Resources.VZU
        Else
            lblVzu.Image = My.Resources.Vab
        End If

        txtX.Text = Format(0, "#0.00")
        txtVmax.Text = Format(0, "#0.00")
        txtAtoK.Text = Format(0, "#0.0")
        txtXkr.Text = Format(0, "#0.0")
        txtI.Text = Format(0, "#0.0")
        txtTv.Text = Format(0, "#0.00")

        taX.Text = Format(0, "#0.00")
        taVmax.Text = Format(0, "#0.00")
        taAtk.Text = Format(0, "#0.0")
        taXkr.Text = Format(0, "#0.0")
        taI.Text = Format(0, "#0.0")
        taTv.Text = Format(0, "#0.00")

        txtX.Visible = muestra
        txtVmax.Visible = muestra
        txtAtoK.Visible = muestra
        txtXkr.Visible = muestra
        txtI.Visible = muestra
        txtTv.Visible = muestra

        taX.Visible = muestra
        taVmax.Visible = muestra
        taAtk.Visible = muestra
        taXkr.Visible = muestra
        taI.Visible = muestra
        taTv.Visible = muestra

        lblX.Visible = muestra
        lblVmax.Visible = muestra
        lblAtok.Visible = muestra
        lblXKR.Visible = muestra
        lblI.Visible = muestra
        lblTV.Visible = muestra

        lblX_u.Visible = muestra
        lblVmax_U.Visible = muestra
        lblAtk_u.Visible = muestra
        lblXkr_u.Visible = muestra

    End Sub


End Class
