' Part of the frmRSRRC form that moves the DBB section's values and the other sections' values
' between the form controls and a one-row DataTable. A project row passed to lanzame fills the
' controls and raises the cBK, cVR, cRS and cDBB flags before repasaDatos runs. The DBB button
' opens a modal grid whose chosen row fills the same DBB fields. llenaLinea later writes all
' controls back into miDT, whose columns creaLinea must have created first. miraRuido and
' sumaruidos combine levels through calGen.pb10, the latter per band field of the dba structure,
' and Option Compare Text makes string comparisons here case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles.comun

Partial Public Class frmRSRRC
    Inherits belvovia.controles.frmBase

    ''' <summary>
    ''' Holds one value per band field, f63 to f8000. del zeros all eight, and add overwrites all
    ''' eight in order, so there is no partial update.
    ''' </summary>
    Structure dba
        Dim f63, f125, f250, f500, f1000, f2000, f4000, f8000 As Double
        Sub del()
            f63 = 0
            f125 = 0
            f250 = 0
            f500 = 0
            f1000 = 0
            f2000 = 0
            f4000 = 0
            f8000 = 0
        End Sub
        Sub add(ByVal m63 As Double, ByVal m125 As Double, ByVal m250 As Double, ByVal m500 As Double, ByVal m1k As Double, ByVal m2k As Double, ByVal m4k As Double, ByVal m8k As Double)
            f63 = m63
            f125 = m125
            f250 = m250
            f500 = m500
            f1000 = m1k
            f2000 = m2k
            f4000 = m4k
            f8000 = m8k
        End Sub
    End Structure

    '---------------------------------------------------------------

    Public Sub lanzame(ByVal l As DataRow)

        ' Only a caller whose Name equals frmProyecto, compared case-insensitively, is acted on,
        ' and any other caller leaves the form untouched. The row must have the columns creaLinea
        ' defines, or the lookups throw.
        If llamado.Name = "frmProyecto" Then
            txtNW.Text = l.Item("NW").ToString
            btnVs.Checked = True
            txtVs.Text = l.Item("VS").ToString
            cmbModelosBK.SelectedItem = l.Item("BK")
            txtL_BK.Text = l.Item("L_BK").ToString
            txtApt_BK.Text = l("APT_BK").ToString
            txtLwa_BK.Text = l("LWA_BK").ToString
            cmbModelosVR.SelectedItem = l.Item("VR")
            txtL_VR.Text = l.Item("L_VR").ToString
            txtApt_VR.Text = l.Item("APT_VR").ToString
            txtLwaST_VR.Text = l.Item("LWAst_VR").ToString
            txtLwaAB_VR.Text = l.Item("LWAab_VR").ToString
            cmbModelosRS.SelectedItem = l.Item("RS")
            txtL_RS.Text = l.Item("L_RS").ToString
            txtApt_RS.Text = l("APT_RS").ToString
            txtLwaST_RS.Text = l("LWAst_RS").ToString
            txtLwa_RS.Text = l("LWA_RS").ToString
            lblDBBRR.Text = l("DBB").ToString
            txtL_DBB.Text = l("L_DBB").ToString
            txtST_DBB.Text = l("U_DBB").ToString
            txtRanuras_DBB.Text = l("R_DBB").ToString
            txtApt_DBB.Text = l("APT_DBB").ToString
            txtLwa_DBB.Text = l("LWA_DBB").ToString
            ' All four flags are raised before repasaDatos. btnDBB_Click raises cDBB only when a
            ' grid row is picked.
            cBK = True
            cVR = True
            cRS = True
            cDBB = True
            repasaDatos()
            Me.BringToFront()
        End If
    End Sub


    Private Sub btnDBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBB.Click
        Try
            fichaRevisada()
            ' The second argument is what is left of 10000 after the three section lengths: with
            ' L_BK 1000, L_VR 2000 and L_RS 1500 it is 5500. A non-numeric length makes CInt
            ' throw, which lands in the generic Exception handler below.
            Dim miDBB As New frmGridDBBRR(txtNW.Text, 10000 - CInt(txtL_BK.Text) - CInt(txtL_VR.Text) - CInt(txtL_RS.Text), miVs, miVzu)
            miDBB.ShowDialog()
            miDBB.Focus()
            ' When rejillaClick is Nothing, the DBB fields are zeroed and cDBB is cleared. This
            ' matches limpiaDBB, except that txtDBBrr and lblDBBRR are left as they are.
            If Not IsNothing(miDBB.rejillaClick) Then
                With miDBB.rejillaClick
                    ' The label joins TIPO and LAMAS around -Z-, so TIPO A with LAMAS 3 shows
                    ' A-Z-3. The trailing & "" keeps the result a String.
                    lblDBBRR.Text = .Item("TIPO") & "-Z-" & .Item("LAMAS") & ""
                    txtST_DBB.Text = .Item("ST").ToString
                    txtL_DBB.Text = .Item("L").ToString
                    txtRanuras_DBB.Text = .Item("RANURAS").ToString
                    txtApt_DBB.Text = .Item("APT").ToString
                    txtLwa_DBB.Text = .Item("LWA").ToString
                    cDBB = True
                End With
            Else
                txtST_DBB.Text = 0
                txtL_DBB.Text = 0
                txtRanuras_DBB.Text = 0
                txtApt_DBB.Text = 0
                txtLwa_DBB.Text = 0
                cDBB = False
            End If
            ' Disposal comes only after rejillaClick has been read, and repasaDatos then runs on
            ' both the picked and the cleared path.
            miDBB.Dispose()
            repasaDatos()
            picFondo.Refresh()
        Catch ex As clsError
            MyBase.msgError(ex)
        Catch ex As Exception
            ' Any exception other than clsError is wrapped in the shared objError, tagged
            ' Compuertas, before it is shown.
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            MyBase.msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' Despite its name, this runs on every text change of txtL_DBB, redrawing picFondo. Any error
    ''' is discarded.
    ''' </summary>
    Private Sub txtL_DBB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtL_DBB.TextChanged
        Try

            picFondo.Refresh()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Resets the DBB fields to "0", clears txtDBBrr and drops cDBB. It leaves lblDBBRR unchanged
    ''' and does not call repasaDatos or refresh picFondo, so callers needing those must do them.
    ''' </summary>
    Public Sub limpiaDBB()
        cDBB = False
        txtST_DBB.Text = 0.ToString("#0")
        txtL_DBB.Text = 0.ToString("#0")
        txtRanuras_DBB.Text = 0.ToString("#0")
        txtApt_DBB.Text = 0.ToString("#0")
        txtLwa_DBB.Text = 0.ToString("#0")
        txtDBBrr.Text = ""
    End Sub

    Public Function sumaruidos(ByVal dbBK As dba, ByVal dbVR As dba) As dba
        ' The implicit return variable sumaruidos starts as a default dba. add then fills it with
        ' calGen.pb10 applied to each matching band pair of the two inputs.
        sumaruidos.add(calGen.pb10(dbBK.f63, dbVR.f63), calGen.pb10(dbBK.f125, dbVR.f125), calGen.pb10(dbBK.f250, dbVR.f250), calGen.pb10(dbBK.f500, dbVR.f500), calGen.pb10(dbBK.f1000, dbVR.f1000), calGen.pb10(dbBK.f2000, dbVR.f2000), calGen.pb10(dbBK.f4000, dbVR.f4000), calGen.pb10(dbBK.f8000, dbVR.f8000))
    End Function


    ''' <summary>
    ''' The % suffix types every parameter as Integer, so levels come in and go out as whole
    ''' numbers.
    ''' </summary>
    Public Function miraRuido(LwaBK%, LwaVRst%, LwaVRab%, LwaRS%, LwaDBB%, stDBB%) As Integer
        'entrada total
        Try
            Dim lwatotst As Integer = 0
            ' A non-zero LwaRS replaces the pb10 of LwaBK and LwaVRst as the starting total.
            lwatotst = If(LwaRS = 0, calGen.pb10(LwaBK, LwaVRst), LwaRS)
            'suma entrada dbb y lwatot
            If stDBB > 0 Then
                Dim lbdbb As Integer = calGen.pb10(lwatotst, LwaDBB)
                ' Adds energies in decibels: LwaVRab, then lbdbb, then LwaDBB once more for each
                ' unit beyond the first. With LwaVRab 60, lbdbb 60 and stDBB 1, this gives
                ' 10·log10(2·10^6) ≈ 63.0, stored as 63. With stDBB 2 and LwaDBB 60, it gives
                ' about 64.8, stored as 65.
                lwatotst = 10 * Math.Log10(10 ^ (LwaVRab / 10) + 10 ^ (lbdbb / 10) + (stDBB - 1) * 10 ^ (LwaDBB / 10))
            End If

            Return lwatotst
        Catch ex As Exception
            ' Nothing converts to 0 for an Integer, so any failure reads as a zero level.
            Return Nothing
        End Try
    End Function

    Public Sub creaLinea()
        ' Each call replaces miDT with a fresh table of 28 text columns. It must run before
        ' llenaLinea or limpiaLinea, which use miDT directly. The column names are the ones
        ' lanzame reads from a project row.
        miDT = New DataTable("DATOS")
        miDT.Columns.Add("TIPO", GetType(String))
        miDT.Columns.Add("NW", GetType(String))
        miDT.Columns.Add("L", GetType(String))
        miDT.Columns.Add("AIRE", GetType(String))
        miDT.Columns.Add("VZU", GetType(String))
        miDT.Columns.Add("VS", GetType(String))
        miDT.Columns.Add("LWA", GetType(String))
        miDT.Columns.Add("APT", GetType(String))
        miDT.Columns.Add("BK", GetType(String))
        miDT.Columns.Add("L_BK", GetType(String))
        miDT.Columns.Add("LWA_BK", GetType(String))
        miDT.Columns.Add("APT_BK", GetType(String))
        miDT.Columns.Add("VR", GetType(String))
        miDT.Columns.Add("L_VR", GetType(String))
        miDT.Columns.Add("LWAst_VR", GetType(String))
        miDT.Columns.Add("LWAab_VR", GetType(String))
        miDT.Columns.Add("APT_VR", GetType(String))
        miDT.Columns.Add("RS", GetType(String))
        miDT.Columns.Add("L_RS", GetType(String))
        miDT.Columns.Add("LWAst_RS", GetType(String))
        miDT.Columns.Add("LWA_RS", GetType(String))
        miDT.Columns.Add("APT_RS", GetType(String))
        miDT.Columns.Add("DBB", GetType(String))
        miDT.Columns.Add("U_DBB", GetType(String))
        miDT.Columns.Add("L_DBB", GetType(String))
        miDT.Columns.Add("R_DBB", GetType(String))
        miDT.Columns.Add("LWA_DBB", GetType(String))
        miDT.Columns.Add("APT_DBB", GetType(String))

        miDT.AcceptChanges()
    End Sub

    Public Sub llenaLinea()
        ' The table is emptied first, so after each call it holds one row with the current control
        ' values.
        miDT.Rows.Clear()
        Dim miDR As DataRow
        miDR = miDT.NewRow
        ' TIPO and AIRE are fixed strings. The top values come from the _RR fields, not from txtNW
        ' and txtVs, which lanzame fills.
        miDR.Item("TIPO") = "Rundrohrsyste RR-COMPLETE"
        miDR.Item("NW") = txtNW_RR.Text
        miDR.Item("L") = txtL_RR.Text
        miDR.Item("AIRE") = "Z"
        miDR.Item("VZU") = txtVZU_RR.Text
        miDR.Item("VS") = txtVS_RR.Text
        miDR.Item("LWA") = txtLWA_RR.Text
        miDR.Item("APT") = txtAPT_RR.Text

        miDR.Item("BK") = cmbModelosBK.SelectedItem
        miDR.Item("L_BK") = txtL_BK.Text
        miDR.Item("LWA_BK") = txtLwa_BK.Text
        miDR.Item("APT_BK") = txtApt_BK.Text

        miDR.Item("VR") = cmbModelosVR.SelectedItem
        miDR.Item("L_VR") = txtL_VR.Text
        miDR.Item("LWAst_VR") = txtLwaST_VR.Text
        miDR.Item("LWAab_VR") = txtLwaAB_VR.Text
        miDR.Item("APT_VR") = txtApt_VR.Text

        miDR.Item("RS") = cmbModelosRS.SelectedItem
        miDR.Item("L_RS") = txtL_RS.Text
        miDR.Item("LWAst_RS") = txtLwaST_RS.Text
        miDR.Item("LWA_RS") = txtLwa_RS.Text
        miDR.Item("APT_RS") = txtApt_RS.Text

        ' DBB takes the label text as btnDBB_Click built it or as lanzame loaded it.
        miDR.Item("DBB") = lblDBBRR.Text
        miDR.Item("U_DBB") = txtST_DBB.Text
        miDR.Item("L_DBB") = txtL_DBB.Text
        miDR.Item("R_DBB") = txtRanuras_DBB.Text
        miDR.Item("LWA_DBB") = txtLwa_DBB.Text
        miDR.Item("APT_DBB") = txtApt_DBB.Text

        miDT.Rows.Add(miDR)
    End Sub

    Public Sub limpiaLinea()
        miDT.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Binds the list with Text shown and ID as the value. An empty default selects the first item,
    ''' and a SelectedValue assignment that throws falls back to the first item too. Any other
    ''' error, such as selecting index 0 in an empty list, is swallowed, leaving the combo as far as
    ''' it got.
    ''' </summary>
    Public Sub IniCombo(ByVal cmb As ComboBox, ByVal valores As List(Of cmbItems), Optional ByVal defaultvalue As String = "")
        Try
            cmb.DisplayMember = "Text"
            cmb.ValueMember = "ID"
            cmb.DataSource = valores

            If defaultvalue = "" Then
                cmb.SelectedIndex = 0
            Else
                Try
                    cmb.SelectedValue = defaultvalue
                Catch ex As Exception
                    cmb.SelectedIndex = 0
                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
