' Validates and fills a DISA product form inside the frmDisa partial class. fichaRevisada first
' loads per-field bounds from iModel through limitesForm and fills blank numeric boxes with 0. It
' then checks each field in turn and raises the first failure as objError, after focusing the
' offending box. miAlmacen opens the DISA warehouse form: it reuses an open MDI child outside
' project mode and opens a modal dialog inside it. lanzame loads a stored DataRow into the
' controls when the form was opened from frmProyecto, then calls Calcula. Option Compare Text
' makes the = and <> comparisons between strings here, such as the "R", "H" or "DISA" matches,
' case-insensitive.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports belvovia.controles

Partial Public Class frmDisa
    Inherits controles.frmBaseA
    ''' <summary>
    ''' Runs the whole validation in one pass and stops at the first failing field. Every failure
    ''' leaves through the Catch blocks at the end, including the plain Exception raised below, so
    ''' callers receive either an existing clsError or objError wrapping the message.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Bounds must be loaded before any LimitesMira call, because they depend on the
            ' selected model (the Tw_F range is looked up per cmbModelo item) and on the V unit.
            Me.limitesForm()

            '------------ INICIALIZO LOS OBJ. PARA EVITAR PROBLEMAS CON LOS CAMPOS -------------

            If (txtPs.Text = "") Then txtPs.Text = 0
            ' Blank boxes become "0" because the numeric comparisons and subtractions that follow
            ' convert the text implicitly to numbers and would fail on empty text; T2_F and T2_C
            ' get no default here.
            If (txtV.Text = "") Then txtV.Text = 0

            If (txtT1_F.Text = "") Then txtT1_F.Text = 0
            If (txtATw_F.Text = "") Then txtATw_F.Text = 0
            If (txtTw_F.Text = "") Then txtTw_F.Text = 0
            If (txtVw_F.Text = "") Then txtVw_F.Text = 0

            If (txtT1_C.Text = "") Then txtT1_C.Text = 0
            If (txtTw_C.Text = "") Then txtTw_C.Text = 0
            If (txtATw_C.Text = "") Then txtATw_C.Text = 0
            If (txtVw_C.Text = "") Then txtVw_C.Text = 0

            If (txtX.Text = "") Then txtX.Text = 0
            If (txtY.Text = "") Then txtY.Text = 0
            If (txtLpa.Text = "") Then txtLpa.Text = 0
            If (txtLsu.Text = "") Then txtLsu.Text = 0
            If (txtHR_f.Text = "") Then txtHR_f.Text = 0

            '------------COMPRUEBO QUE SE CUMPLEN LOS LIMITES SIEMPRE LLAMAR DEL ULTIMO AL PRIMERO ------------

            If (txtPs.Text <> 0) Then
                ' Ps, V, X, Y, Lpa and Lsu are optional: a value of 0 means not entered and skips
                ' the range test, so only a nonzero entry has to lie within its bounds.
                If txtPs.LimitesMira(0, 0, False) Then
                Else
                    txtPs.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Ps " & vbCrLf & vbCrLf & txtPs.limiteText)

                End If
            End If

            If (txtV.Text <> 0) Then
                If txtV.LimitesMira(0, 0, False) Then
                Else
                    'Utilizamos el minimo para el que sea la V o la Vw pq en la web se pueden 0 en función de si es calor/frío
                    txtV.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " V " & vbCrLf & vbCrLf & txtV.limiteText)
                End If
            End If

            If (txtX.Text <> 0) Then
                If txtX.LimitesMira(0, 0, False) Then
                Else
                    txtX.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " X " & vbCrLf & vbCrLf & txtX.limiteText)
                End If
            End If

            If (txtY.Text <> 0) Then
                If txtY.LimitesMira(0, 0, False) Then
                Else
                    txtY.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Y " & vbCrLf & vbCrLf & txtY.limiteText)
                End If
            End If

            If (txtLpa.Text <> 0) Then
                If txtLpa.LimitesMira(0, 0, False) Then
                Else
                    txtLpa.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lpa " & vbCrLf & vbCrLf & txtLpa.limiteText)
                End If
            End If

            If (txtLsu.Text <> 0) Then
                If txtLsu.LimitesMira(0, 0, False) Then
                Else
                    txtLsu.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lsu " & vbCrLf & vbCrLf & txtLsu.limiteText)
                End If
            End If

            ' The _C block runs for cmbUso indexes 1 and 2, and the _F block below runs for
            ' indexes 0 and 2. With the mapping used in lanzame, "R" validates only the _F fields,
            ' "C" only the _C fields and "A" both.
            If Me.cmbUso.SelectedIndex <> 0 Then 'Verano verano modificado 10-03-09
                If txtT1_C.LimitesMira(0, 0, False) Then
                Else
                    txtT1_C.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " T1 " & vbCrLf & vbCrLf & txtT1_C.limiteText)
                End If

                If txtT2_C.LimitesMira(0, 0, False) Then
                Else
                    txtT2_C.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " T2 " & vbCrLf & vbCrLf & txtT2_C.limiteText)
                End If

                If txtTw_C.LimitesMira(0, 0, False) Then
                Else
                    txtTw_C.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tw " & vbCrLf & vbCrLf & txtTw_C.limiteText)
                End If
                ' Tw_C must exceed T2_C by at least 3. With Tw_C = 45 and T2_C = 43 the difference
                ' is 2 and the check fails, while 46 and 43 passes.
                If txtTw_C.Text - txtT2_C.Text < 3 Then
                    txtTw_C.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tw-Tr > 3 ")
                End If

                ' The water field checked depends on cmbCalculo: index 0 checks Vw_C and any other
                ' index checks ATw_C. With btnT4 unchecked, neither field is checked here.
                If btnT4.Checked = True Then
                    If cmbCalculo.SelectedIndex = 0 Then
                        If txtVw_C.LimitesMira(0, 0, False) Then
                        Else
                            txtVw_C.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vw " & vbCrLf & vbCrLf & txtVw_C.limiteText)
                        End If
                    Else
                        If txtATw_C.LimitesMira(0, 0, False) Then
                        Else
                            txtATw_C.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " ATw " & vbCrLf & vbCrLf & txtATw_C.limiteText)
                        End If
                    End If

                End If

                ' Rejects a _C side where every value is still 0. And evaluates every operand, and
                ' each text is compared numerically against 0.
                If txtPs.Text = 0 And txtV.Text = 0 And txtT1_C.Text = 0 And txtT2_C.Text = 0 And txtATw_C.Text = 0 And txtTw_C.Text = 0 And txtVw_C.Text = 0 Then
                    txtPs.Focus() : Throw New Exception(SacaError("5210", superFrm.textosTB))
                End If
            End If

            If Me.cmbUso.SelectedIndex <> 1 Then ' Invierno verano modificado 10-03-09
                If txtT1_F.LimitesMira(0, 0, False) Then
                Else

                    txtT1_F.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " T1 " & vbCrLf & vbCrLf & txtT1_F.limiteText)


                End If

                If txtT2_F.LimitesMira(0, 0, False) Then
                Else
                    txtT2_F.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " T2 " & vbCrLf & vbCrLf & txtT2_F.limiteText)

                End If

                If txtTw_F.LimitesMira(0, 0, False) Then
                Else

                    txtTw_F.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tw " & vbCrLf & vbCrLf & txtTw_F.limiteText)
                End If

                ' Here the sign flips: T2_F must exceed Tw_F by at least 3. Tw_F = 7 and T2_F = 12
                ' gives -5 and passes; Tw_F = 10 and T2_F = 12 gives -2, which is greater than -3,
                ' so it fails.
                If txtTw_F.Text - txtT2_F.Text > -3 Then
                    txtTw_F.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Tr-Tw > 3 ")
                End If

                ' The index test is the opposite of the _C side: cmbCalculo index 1 checks ATw_F,
                ' every other index checks Vw_F, and btnT4 is not consulted.
                If cmbCalculo.SelectedIndex = 1 Then
                    If txtATw_F.LimitesMira(0, 0, False) Then
                    Else
                        txtATw_F.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " ATw " & vbCrLf & vbCrLf & txtATw_F.limiteText)
                    End If
                Else
                    If txtVw_F.LimitesMira(0, 0, False) Then
                    Else
                        txtVw_F.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vw " & vbCrLf & vbCrLf & txtVw_F.limiteText)
                    End If
                End If

                ' HR is optional like Ps: 0 skips the range check and is still passed to
                ' riesgoRocio below.
                If txtHR_f.Text <> 0 Then

                    If txtHR_f.LimitesMira(0, 0, False) Then
                    Else
                        txtHR_f.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " " & SacaError("HR", superFrm.textosTB) & " " & vbCrLf & vbCrLf & txtHR_f.limiteText)

                    End If
                End If

                ' When riesgoRocio reports a risk, a model whose selected item contains "W" only
                ' gets a message from msgError and validation continues. Any other model stops
                ' with error 60033, focused on Tw_F.
                If riesgoRocio(txtT2_F.Text, txtHR_f.Text, txtTw_F.Text) Then
                    If Me.cmbModelo.SelectedItem.ToString.Contains("W") Then
                        msgError(SacaError("60035", superFrm.textosTB))
                    Else

                        txtTw_F.Focus() : Throw New Exception(SacaError("60033", superFrm.textosTB))
                    End If
                End If

                ' Applies the same all-zero rule as the _C side, over the _F fields.
                If txtPs.Text = 0 And txtV.Text = 0 And txtT1_F.Text = 0 And txtT2_F.Text = 0 And txtATw_F.Text = 0 And txtTw_F.Text = 0 And txtVw_F.Text = 0 Then
                    txtPs.Focus() : Throw New Exception(SacaError("5210", superFrm.textosTB))
                End If
            End If
        Catch ex As clsError
            ' A clsError is passed up unchanged. Anything else, including the messages built above
            ' and conversion errors from non-numeric text, is stored in objError.Excepcion, and
            ' objError itself is thrown.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Copies the min/max pair of each field from iModel into the limiteMinimo and limiteMaximo of
    ''' its box, taking index 0 of each pair as the minimum and index 1 as the maximum.
    ''' </summary>
    Private Sub limitesForm()
        Dim Ps_LimMin As Double
        Dim Ps_LimMax As Double
        Dim V_LimMin As Double
        Dim V_LimMax As Double
        Dim T1_FLimMin As Double
        Dim T1_FLimMax As Double
        Dim T2_FLimMin As Double
        Dim T2_FLimMax As Double
        Dim ATW_FLimMin As Double
        Dim ATW_FLimMax As Double
        Dim TW_FLimMin As Double
        Dim TW_FLimMax As Double
        Dim VW_FLimMin As Double
        Dim VW_FLimMax As Double
        Dim HR_LimMin As Double
        Dim HR_LimMax As Double

        Dim T1_CLimMin As Double
        Dim T1_CLimMax As Double
        Dim T2_CLimMin As Double
        Dim T2_CLimMax As Double
        Dim ATW_CLimMin As Double
        Dim ATW_CLimMax As Double
        Dim TW_CLimMin As Double
        Dim TW_CLimMax As Double
        Dim VW_CLimMin As Double
        Dim VW_CLimMax As Double

        Dim X_LimMin As Double
        Dim X_LimMax As Double
        Dim Y_LimMin As Double
        Dim Y_LimMax As Double
        Dim Lpa_LimMin As Double
        Dim Lpa_LimMax As Double
        Dim Lsu_LimMin As Double
        Dim Lsu_LimMax As Double

        Try
            '------------ LIMITES folio Ps--------------
            Ps_LimMin = iModel.PsLim(0)
            Ps_LimMax = iModel.PsLim(1)

            '------------ LIMITES folio V--------------

            V_LimMin = iModel.VLim(0)
            V_LimMax = iModel.VLim(1)

            ' When Vu is 1, both V bounds are divided by 3.6 and rounded to one decimal, so a
            ' model limit of 100 becomes 27.8 and 1000 becomes 277.8.
            If Vu = 1 Then
                V_LimMin = Math.Round(iModel.VLim(0) / 3.6, 1)
                V_LimMax = Math.Round(iModel.VLim(1) / 3.6, 1)

            End If

            '------------ LIMITES folio T1_F--------------

            T1_FLimMin = iModel.T1_FLim(0)
            T1_FLimMax = iModel.T1_FLim(1)

            '------------ LIMITES folio T2_F--------------

            T2_FLimMin = iModel.T2_FLim(0)
            T2_FLimMax = iModel.T2_FLim(1)

            '------------ LIMITES folio ATW_F--------------

            ATW_FLimMin = iModel.ATW_FLim(0)
            ATW_FLimMax = iModel.ATW_FLim(1)

            '------------ LIMITES folio TW_F--------------

            TW_FLimMin = iModel.TW_FLim(cmbModelo.SelectedItem)(0)
            ' Unlike the other limits, the Tw_F range is chosen by the selected model item, so it
            ' follows cmbModelo each time limitesForm runs.
            TW_FLimMax = iModel.TW_FLim(cmbModelo.SelectedItem)(1)


            '------------ LIMITES folio VW_F--------------

            VW_FLimMin = iModel.VW_FLim(0)
            VW_FLimMax = iModel.VW_FLim(1)

            '------------ LIMITES folio HR_F--------------

            HR_LimMin = iModel.HR_Lim(0)
            HR_LimMax = iModel.HR_Lim(1)

            '------------ LIMITES folio T1_C--------------

            T1_CLimMin = iModel.T1_CLim(0)
            T1_CLimMax = iModel.T1_CLim(1)

            '------------ LIMITES folio T2_C--------------

            T2_CLimMin = iModel.T2_CLim(0)
            T2_CLimMax = iModel.T2_CLim(1)

            '------------ LIMITES folio ATW_C--------------

            ATW_CLimMin = iModel.ATW_CLim(0)
            ATW_CLimMax = iModel.ATW_CLim(1)

            '------------ LIMITES folio TW_C--------------

            TW_CLimMin = iModel.TW_CLim(0)
            TW_CLimMax = iModel.TW_CLim(1)

            '------------ LIMITES folio VW_C--------------

            VW_CLimMin = iModel.VW_CLim(0)
            VW_CLimMax = iModel.VW_CLim(1)

            '------------ LIMITES folio X--------------

            X_LimMin = iModel.X_Lim(0)
            X_LimMax = iModel.X_Lim(1)

            '------------ LIMITES folio Y--------------

            Y_LimMin = iModel.Y_Lim(0)
            Y_LimMax = iModel.Y_Lim(1)

            '------------ LIMITES folio Lpa--------------

            Lpa_LimMin = iModel.Lpa_Lim(0)
            Lpa_LimMax = iModel.Lpa_Lim(1)

            '------------ LIMITES folio Lsu--------------

            Lsu_LimMin = iModel.Lsu_Lim(0)
            Lsu_LimMax = iModel.Lsu_Lim(1)

            '-----------------------------------------------------------
            txtPs.limiteMinimo = Ps_LimMin
            ' Bounds are assigned only after every read from iModel has succeeded, so a failure
            ' while reading leaves every box with its previous bounds.
            txtPs.limiteMaximo = Ps_LimMax

            txtV.limiteMinimo = V_LimMin
            txtV.limiteMaximo = V_LimMax

            txtT1_F.limiteMinimo = T1_FLimMin
            txtT1_F.limiteMaximo = T1_FLimMax

            txtT2_F.limiteMinimo = T2_FLimMin
            txtT2_F.limiteMaximo = T2_FLimMax

            txtATw_F.limiteMinimo = ATW_FLimMin
            txtATw_F.limiteMaximo = ATW_FLimMax

            txtTw_F.limiteMinimo = TW_FLimMin
            txtTw_F.limiteMaximo = TW_FLimMax

            txtVw_F.limiteMinimo = VW_FLimMin
            txtVw_F.limiteMaximo = VW_FLimMax

            txtHR_f.limiteMinimo = HR_LimMin
            txtHR_f.limiteMaximo = HR_LimMax

            txtT1_C.limiteMinimo = T1_CLimMin
            txtT1_C.limiteMaximo = T1_CLimMax

            txtT2_C.limiteMinimo = T2_CLimMin
            txtT2_C.limiteMaximo = T2_CLimMax

            txtATw_C.limiteMinimo = ATW_CLimMin
            txtATw_C.limiteMaximo = ATW_CLimMax

            txtTw_C.limiteMinimo = TW_CLimMin
            txtTw_C.limiteMaximo = TW_CLimMax

            txtVw_C.limiteMinimo = VW_CLimMin
            txtVw_C.limiteMaximo = VW_CLimMax

            txtX.limiteMinimo = X_LimMin
            txtX.limiteMaximo = X_LimMax

            txtY.limiteMinimo = Y_LimMin
            txtY.limiteMaximo = Y_LimMax

            txtLpa.limiteMinimo = Lpa_LimMin
            txtLpa.limiteMaximo = Lpa_LimMax

            txtLsu.limiteMinimo = Lsu_LimMin
            txtLsu.limiteMaximo = Lsu_LimMax

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    '----------------------------------------------------------------------- 14/01/09 INICIO tiene que ser public
    Public Sub miAlmacen()
        ' With Proyecto 0, the warehouse opens as a non-modal MDI child and only one DISA instance
        ' is kept: an open frmAlmacenDISA whose miProducto is "DISA" is restored and focused
        ' instead of creating another.
        If Me.Proyecto = 0 Then
            For Each Formu As Form In Me.MdiParent.MdiChildren
                If TypeOf Formu Is frmAlmacenDISA Then
                    If (CType(Formu, frmAlmacenDISA).miProducto = "DISA") Then
                        CType(Formu, frmAlmacenDISA).Show()
                        CType(Formu, frmAlmacenDISA).Focus()
                        CType(Formu, frmAlmacenDISA).WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next

            Dim nuevoAlmacen As New frmAlmacenDISA(almacenDISA.getAlmacen, "DISA", 0)
            nuevoAlmacen.MdiParent = Me.ParentForm
            nuevoAlmacen.Show()
            nuevoAlmacen.Focus()


        Else
            ' In project mode, the warehouse opens modally with 9 as its third argument instead of
            ' 0. The call blocks until the form closes, and the form is disposed afterwards.
            Dim frmAlma As New frmAlmacenDISA(almacenDISA.getAlmacen, "DISA", 9)
            frmAlma.ShowDialog()

            frmAlma.Focus()
            frmAlma.Dispose()
        End If
    End Sub


    '---------------------------------------------------------------- 29/03/07 (INICIO) -------------------------------------
    Public Sub lanzame(ByVal miDatos As DataRow)
        ' Rows are loaded only when the caller is a form named "frmProyecto"; from any other
        ' caller the method changes nothing.
        If llamado.Name = "frmProyecto" Then

            ' Prefixes are tested in this order and the first match wins, so a "DISA-H-H..." model
            ' selects "DISA-H". A model with none of these prefixes leaves cmbModelo unchanged.
            If miDatos("MODELO").ToString.StartsWith("DISA-300") Then
                cmbModelo.SelectedItem = "DISA-300"
            ElseIf miDatos("MODELO").ToString.StartsWith("DISA-601") Then
                cmbModelo.SelectedItem = "DISA-601"
            ElseIf miDatos("MODELO").ToString.StartsWith("DISA-W") Then
                cmbModelo.SelectedItem = "DISA-W"
            ElseIf miDatos("MODELO").ToString.StartsWith("DISA-H") Then
                cmbModelo.SelectedItem = "DISA-H"
            ElseIf miDatos("MODELO").ToString.StartsWith("DISA-B") Then
                cmbModelo.SelectedItem = "DISA-B"
            ElseIf miDatos("MODELO").ToString.StartsWith("DISA-360") Then
                cmbModelo.SelectedItem = "DISA-360"

            End If


            ' USO values "R", "C" and "A" map to cmbUso indexes 0, 1 and 2. A missing USO column
            ' selects index 2, and any other value leaves the index as it was.
            If miDatos.Table.Columns.Contains("USO") Then
                If miDatos("USO").ToString = "R" Then
                    cmbUso.SelectedIndex = 0
                    btnT2.Checked = True
                ElseIf miDatos("USO").ToString = "C" Then
                    cmbUso.SelectedIndex = 1
                    btnT2.Checked = True
                ElseIf miDatos("USO").ToString = "A" Then
                    cmbUso.SelectedIndex = 2
                    btnT4.Checked = True
                End If
            Else
                cmbUso.SelectedIndex = 2
            End If

            ' The tube choice here replaces the one set from USO: "2" selects btnT2, and any other
            ' value or a missing column selects btnT4.
            If miDatos.Table.Columns.Contains("TUBOS") Then
                If miDatos("TUBOS").ToString = "2" Then
                    btnT2.Checked = True
                Else
                    btnT4.Checked = True
                End If
            Else
                btnT4.Checked = True
            End If


            ' First clears one slot radio button; it is set again only after the nozzles,
            ' connections, length and diameter are loaded. A RANURAS value other than "1" or "2"
            ' ends with btnR2 cleared and neither button set.
            If miDatos("RANURAS").ToString = "1" Then
                btnR1.Checked = False
            Else
                btnR2.Checked = False
            End If

            Me.cmbToberas.SelectedItem = miDatos("TOBERAS").ToString ' TOBERAS

            Me.cmbConexiones.SelectedItem = miDatos("CONEXIONES").ToString ' DISPO 18

            ' DISA-360 rows keep their length in NW; all other models keep it in LONGITUD.
            If miDatos("MODELO").ToString.StartsWith("DISA-360") Then
                Me.txtL.SelectedItem = miDatos("NW").ToString
            Else
                Me.txtL.SelectedItem = miDatos("LONGITUD").ToString ' L
            End If

            Me.cmbDiametroConex.SelectedItem = miDatos("DIAMETRO").ToString ' DISPO 24

            ' LG is read now but written to txtLG only after Calcula, so the stored value is what
            ' the box shows at the end. CInt throws if the column is empty or not numeric.
            Dim Lg As Integer = CInt(miDatos("LG").ToString) ' DISPO 24


            If miDatos("RANURAS").ToString = "1" Then btnR1.Checked = True
            If miDatos("RANURAS").ToString = "2" Then btnR2.Checked = True

            ' A non-empty BANDEJACONDENSADOS checks the tray box; an empty value leaves the box as
            ' it was rather than clearing it.
            If miDatos.Table.Columns.Contains("BANDEJACONDENSADOS") Then
                If miDatos("BANDEJACONDENSADOS").ToString <> "" Then chkBandeja.Checked = True


            End If

            ' Empty DIFUSOR, LAMAS or CARCASA values leave the current selection in place.
            If miDatos("DIFUSOR").ToString <> "" Then
                Me.cmbDifusor.SelectedItem = miDatos("DIFUSOR").ToString
            End If
            If miDatos("LAMAS").ToString <> "" Then
                Me.cmbLama.SelectedItem = miDatos("LAMAS").ToString
            End If
            If miDatos("CARCASA").ToString <> "" Then
                Me.cmbPosCarcasa.SelectedItem = miDatos("CARCASA").ToString
            End If
            ' Any CONAIREPOS value other than "H", including an empty one, selects btnV.
            If miDatos("CONAIREPOS").ToString = "H" Then
                btnH.Checked = True
            Else : btnV.Checked = True
            End If
            Me.cmbConAire.SelectedItem = miDatos("CONAIRE").ToString ' DISPO 25

            Me.cmbConAgua.SelectedItem = miDatos("CONAGUA").ToString ' DISPO 25

            If miDatos("REMATE").ToString <> "" Then
                Me.cmbRemate.SelectedItem = miDatos("REMATE").ToString ' DISPO 25
            End If


            ' OPCIONES holds four space-separated tokens. Tokens 0 and 2 check chkCZU and chkCAB
            ' unless they are "---", and tokens 1 and 3 are the items for cmbPAz and cmbPAa. Fewer
            ' than four tokens makes the indexing throw.
            If miDatos("MODELO").ToString.StartsWith("DISA-H-H") Then
                Dim cadena() As String = Split(miDatos("OPCIONES"), " ")


                Me.chkCZU.Checked = Not cadena(0) = "---"
                Me.cmbPAz.SelectedItem = cadena(1)
                Me.chkCAB.Checked = Not cadena(2) = "---"
                Me.cmbPAa.SelectedItem = cadena(3)
            End If

            ' Stored values pass through CInt, which rounds halves to even (2.5 becomes 2), before
            ' formatting. Ps also gets group separators, so 12500 shows as "12,500" under a
            ' culture that uses commas.
            Me.txtPs.Text = Format(CInt(miDatos("Ps").ToString), "#,##0")
            Me.txtT1_F.Text = Format(CInt(miDatos("T1_F").ToString), "##0") ' DISPO 11
            Me.txtT2_F.Text = Format(CInt(miDatos("T2_F").ToString), "##0") ' DISPO 13
            Me.txtTw_F.Text = Format(CInt(miDatos("Tw_F").ToString), "##0") ' DISPO 15

            Me.txtVw_F.Text = Format(CInt(miDatos("Vw_F").ToString), "##0") ' DISPO 16

            Me.txtT1_C.Text = Format(CInt(miDatos("T1_c").ToString), "##0") ' DISPO 12
            Me.txtT2_C.Text = Format(CInt(miDatos("T2_c").ToString), "##0") ' DISPO 14
            Me.txtTw_C.Text = Format(CInt(miDatos("Tw_c").ToString), "##0") ' DISPO 17
            Me.txtVw_C.Text = Format(CInt(miDatos("Vw_c").ToString), "##0") ' DISPO 16

            ' Calcula runs only after all inputs are loaded, so it works from the restored values.
            Calcula()

            txtLG.Text = Lg


        End If
    End Sub
    '---------------------------------------------------------------- 29/03/07 (FIN) -------------------------------------

End Class
