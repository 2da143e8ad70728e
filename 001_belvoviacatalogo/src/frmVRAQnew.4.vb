' Fills the form's combo boxes with fixed codes or with lists fetched from iModel and iMedidas,
' and chains them through event handlers so that one choice reloads the lists that depend on it. A
' change of execution reloads bases and then heights. A committed base or height reloads the other
' dimension. Any index change in either one rebuilds the motor list and calls limitesForm, and a
' motor change rebuilds the gate options. The flow and calculation combos decide which speed and
' flow text boxes are enabled and shown. Option Compare Text makes the `=` and Select Case string
' comparisons here ignore case.
Option Compare Text

Imports belvovia.controles
Imports ZenvaLio.Reguladores
Imports ZenvaLio.systemR
Imports ZenvaLio.Reguladores.Motores.DTOs

Partial Public Class frmVRAQnew
    Inherits frmBaseA

    ''' <summary>
    ''' Offers the single model code "VRAQ" and selects it. Errors are recorded in the shared
    ''' objError and shown through msgError.
    ''' </summary>
    Public Sub IniCmbTipo()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("VRAQ", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbModelo, listCmb, "VRAQ")

        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub


    ''' <summary>
    ''' HP and HU are always offered, and JP and JU only when superFrm.withBIM is False. HP is the
    ''' default.
    ''' </summary>
    Public Sub IniCmbEjecucion()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("HP", ""))
            listCmb.Add(New belvovia.controles.comun.cmbItems("HU", ""))
            If superFrm.withBIM = False Then
                listCmb.Add(New belvovia.controles.comun.cmbItems("JP", ""))
                listCmb.Add(New belvovia.controles.comun.cmbItems("JU", ""))
            End If

            belvovia.controles.frmBaseA.IniCombo(Me.cmbEjecucion, listCmb, "HP")

        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub


    ''' <summary>
    ''' Bases are reloaded before heights because the height query reads cmbB.Text, which
    ''' IniCmbBases has just set. Exceptions are swallowed without notice.
    ''' </summary>
    Private Sub cmbEjecucion_Changed(sender As Object, e As EventArgs) Handles cmbEjecucion.SelectedValueChanged
        Try
            Me.IniCmbBases()
            Me.IniCmbAlturas()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds one query from the current execution, base, height and comparators, with base or
    ''' height becoming 0 when its text is not numeric. It then merges the exception ids with the
    ''' motor ids into a sorted list. For example, exceptions {"A005","A003"} and motors
    ''' {"A003","A107"} give {"A003","A005","A107"}, because Union drops the duplicate. Each id
    ''' serves as both the value and the display text.
    ''' </summary>
    Public Sub IniMotores()
        Try
            Dim motores As New List(Of belvovia.controles.comun.cmbItems)
            Dim lista As New List(Of String)
            Dim excepciones = iModel.ExcepcionesNew.sacaExcepciones(New ExcepcionesParamsDTO With {.Ejecucion = cmbEjecucion.SelectedValue,
                           .Base = IIf(IsNumeric(cmbB.Text), cmbB.Text, 0),
            .Altura = IIf(IsNumeric(cmbH.Text), cmbH.Text, 0),
            .ComparadorBase = lstB.SelectedItem,
            .ComparadorAltura = lstH.SelectedItem})
            Dim modelosMotores As New List(Of String)
            Dim list = iModel.MotoresNew.sacaMotores(New MotoresParamsDTO(Of ModelosVRAQDTO) With {.Ejecucion = cmbEjecucion.SelectedValue,
                      .Base = IIf(IsNumeric(cmbB.Text), cmbB.Text, 0),
            .Altura = IIf(IsNumeric(cmbH.Text), cmbH.Text, 0),
            .ComparadorBase = lstB.SelectedItem,
            .ComparadorAltura = lstH.SelectedItem,
             .Modelos = iModel.Modelos})


            ' Motor ids are turned into text so that they can be unioned with the exception
            ' strings.
            modelosMotores = list.Select(Function(t) t.Id.ToString()).ToList()

            Dim listString = excepciones.Union(modelosMotores).ToList
            listString.Sort()
            listString.ForEach(Sub(t) motores.Add(New belvovia.controles.comun.cmbItems(t, t)))
            ' The first motor is preselected; if both lists are empty, the motor list is emptied
            ' with no motor selected.
            belvovia.controles.frmBaseA.IniCombo(Me.cmbMotor, motores, If(motores.Count > 0, motores.First.ID, ""))
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The gate options depend on the motor, so they are rebuilt before limitesForm recalculates
    ''' the limits.
    ''' </summary>
    Private Sub cmbMotor_Changed(sender As Object, e As EventArgs) Handles cmbMotor.SelectedValueChanged
        Try
            Me.IniCmbCompuerta()
            Me.limitesForm()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Offers DS0 and DS4, with DS0 as the default.
    ''' </summary>
    Public Sub IniCmbDS()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("DS0", ""))
            listCmb.Add(New belvovia.controles.comun.cmbItems("DS4", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbDS, listCmb, "DS0")

        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' Offers modes "0" and "2", with "2" preselected.
    ''' </summary>
    Public Sub IniCmbModo()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("0", ""))
            listCmb.Add(New belvovia.controles.comun.cmbItems("2", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbModo, listCmb, "2")

        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' Offers materials SV and DD, with SV as the default.
    ''' </summary>
    Public Sub IniCmbMaterial()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("SV", ""))
            listCmb.Add(New belvovia.controles.comun.cmbItems("DD", ""))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbMaterial, listCmb, "SV")

        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub

    ''' <summary>
    ''' NA is always offered. NO and NC are added only when the motor id is found, by a substring
    ''' search, in the comma-separated list.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("NA", ""))
            If "A068,A069,A072,A073,A119,A121,A128,A129,A130,A131,A132,A148,A149,A156,A157".Contains(cmbMotor.SelectedValue) Then
                listCmb.Add(New belvovia.controles.comun.cmbItems("NO", ""))
                listCmb.Add(New belvovia.controles.comun.cmbItems("NC", ""))
            End If

            belvovia.controles.frmBaseA.IniCombo(Me.cmbCompuerta, listCmb, "NA")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears cmbB and fills it with the bases allowed for the current height, comparator and
    ''' execution. Afterwards the text is set to value if the new list contains it, otherwise to the
    ''' first item. For example, with value "500" and bases {"400","500"} the text is "500", and
    ''' with value "" it is "400". If the list is empty, the text is left untouched.
    ''' </summary>
    Public Sub IniCmbBases(Optional value As String = "")
        Try
            Me.cmbB.Items.Clear()
            Dim bases As ArrayList
            ' The IsNothing test comes first, so AndAlso never searches with a missing motor.
            ' Motors A003, A004, A005, A106 and A107 use the query that also takes the motor.
            If Not IsNothing(cmbMotor.SelectedValue) AndAlso ("A003,A004,A005,A106,A107".Contains(cmbMotor.SelectedValue)) Then
                bases = iMedidas.dameBasesModeloEx(New BasesModeloParamsDTO With {.Motor = cmbMotor.SelectedValue,
                                                                .Altura = IIf(IsNumeric(cmbH.Text), cmbH.Text, 0),
                                                                         .Comparador = lstH.SelectedItem,
                                                                 .Ejecucion = cmbEjecucion.SelectedValue})
            Else
                bases = iMedidas.dameBasesModelo(New BasesModeloParamsDTO With {.Altura = IIf(IsNumeric(cmbH.Text), cmbH.Text, 0),
                                                                         .Comparador = lstH.SelectedItem,
                                                                 .Ejecucion = cmbEjecucion.SelectedValue})
            End If

            Me.cmbB.Items.AddRange(bases.ToArray)

            If Me.cmbB.Items.Count > 0 Then
                Me.cmbB.Text = If(bases.Cast(Of String).ToList.Exists(Function(x) x = value), value, Me.cmbB.Items(0))
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Mirrors IniCmbBases for heights, filtering by the current base and base comparator. The same
    ''' five motors switch to the motor-specific query.
    ''' </summary>
    Public Sub IniCmbAlturas(Optional value As String = "")
        Try
            Me.cmbH.Items.Clear()
            Dim alturas As ArrayList
            If Not IsNothing(cmbMotor.SelectedValue) AndAlso ("A003,A004,A005,A106,A107".Contains(cmbMotor.SelectedValue)) Then
                alturas = iMedidas.dameAlturasModeloEx(New AlturasModeloParamsDTO With {.Motor = cmbMotor.SelectedValue, .Base = IIf(IsNumeric(cmbB.Text), cmbB.Text, 0),
                                                                    .Comparador = lstB.SelectedItem,
                                                                 .Ejecucion = cmbEjecucion.SelectedValue})
            Else
                alturas = iMedidas.dameAlturasModelo(New AlturasModeloParamsDTO With {.Base = IIf(IsNumeric(cmbB.Text), cmbB.Text, 0),
                                                                    .Comparador = lstB.SelectedItem,
                                                                 .Ejecucion = cmbEjecucion.SelectedValue})
            End If
            Me.cmbH.Items.AddRange(alturas.ToArray)

            If Me.cmbH.Items.Count > 0 Then
                Me.cmbH.Text = If(alturas.Cast(Of String).ToList.Exists(Function(x) x = value), value, Me.cmbH.Items(0))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs only on a user pick, through SelectionChangeCommitted, and not when code changes the
    ''' selection.
    ''' </summary>
    Private Sub cmbB_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectionChangeCommitted
        ' While it runs, Text still holds the item picked before, so it is first set from SelectedItem.
        Me.cmbB.Text = Me.cmbB.SelectedItem
        ' Comparing Text with 0 converts the text to a number. A base of 0 reloads the base list,
        ' and non-numeric text throws because there is no Try here.
        If Me.cmbB.Text = 0 Then
            Me.IniCmbBases()
        End If
        ' The height is read before IniCmbAlturas clears cmbH. CInt turns a missing selection into
        ' 0.
        Dim value = CInt(cmbH.SelectedItem)
        Me.IniCmbAlturas(value)
        ' The previous height is set back only when the reloaded list contains it, keeping the
        ' first-item fallback in IniCmbAlturas.
        If Me.cmbH.Items.Contains(CStr(value)) Then Me.cmbH.Text = value
    End Sub
    ''' <summary>
    ''' Mirrors the base handler. A picked height is applied, the base list is reloaded under it,
    ''' and the previous base is kept when it is still present.
    ''' </summary>
    Private Sub cmbH_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbH.SelectionChangeCommitted
        Me.cmbH.Text = Me.cmbH.SelectedItem
        If Me.cmbH.Text = 0 Then
            Me.IniCmbAlturas()
        End If
        Dim value = CInt(cmbB.SelectedItem)
        Me.IniCmbBases(value)
        If Me.cmbB.Items.Contains(CStr(value)) Then Me.cmbB.Text = value

    End Sub


    ''' <summary>
    ''' Each click moves the comparator to the next entry and wraps from the last one to the first.
    ''' With three items, index 2 becomes 0. Heights are then reloaded under the new base comparator
    ''' while keeping the current height if it is allowed, and the limits are recalculated.
    ''' </summary>
    Private Sub lstB_Click(sender As Object, e As EventArgs) Handles lstB.Click

        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        Dim value = CInt(cmbH.SelectedItem)
        Me.IniCmbAlturas(Me.cmbH.Text)
        Me.limitesForm()
    End Sub

    ''' <summary>
    ''' Cycles the height comparator in the same way, then reloads bases under it and recalculates
    ''' the limits.
    ''' </summary>
    Private Sub lstH_Click(sender As Object, e As EventArgs) Handles lstH.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        Dim value = CInt(cmbB.SelectedItem)
        Me.IniCmbBases(Me.cmbB.Text)
        Me.limitesForm()
    End Sub

    ''' <summary>
    ''' Any index change in base or height rebuilds the motor list first, so that limitesForm works
    ''' with the motor matching the new dimensions.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbB.SelectedIndexChanged, cmbH.SelectedIndexChanged
        Me.IniMotores()
        Me.limitesForm()
    End Sub


    ''' <summary>
    ''' Offers constant (C) and variable (V) flow, labelled with texts from the form's language
    ''' table. C is the default.
    ''' </summary>
    Public Sub IniCmbCaudal()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("C", Me.IdiomaObj("btnConstante", idiomaForm.getListadoDT)))
            listCmb.Add(New belvovia.controles.comun.cmbItems("V", Me.IdiomaObj("btnVariable", idiomaForm.getListadoDT)))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbCaudal, listCmb, "C")
        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    ''' <summary>
    ''' Constant flow switches the calculation to VZU and variable flow to VS before the input boxes
    ''' are reset.
    ''' </summary>
    Private Sub cmbCaudal_Changed(sender As Object, e As EventArgs) Handles cmbCaudal.SelectedIndexChanged
        If Me.cmbCaudal.SelectedValue = "C" Then
            Me.cmbCalculo.SelectedValue = "VZU"
        Else
            Me.cmbCalculo.SelectedValue = "VS"
        End If

        Me.revisaCalculoCaudal()
    End Sub


    ''' <summary>
    ''' Offers calculation by volume flow in m³/h (VZU) or by speed in m/s (VS), with VZU as the
    ''' default.
    ''' </summary>
    Public Sub IniCmbCalculo()
        Try
            Dim listCmb As New List(Of belvovia.controles.comun.cmbItems)
            listCmb.Add(New belvovia.controles.comun.cmbItems("VZU", "V (m³/h)"))
            listCmb.Add(New belvovia.controles.comun.cmbItems("VS", "vk (m/s)"))

            belvovia.controles.frmBaseA.IniCombo(Me.cmbCalculo, listCmb, "VZU")

        Catch ex As Exception
            objError.MsgAnexo = "VRAQ"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedIndexChanged
        Me.revisaCalculoCaudal()
    End Sub

    ''' <summary>
    ''' All four boxes are first enabled and zeroed, so the result depends only on the two combos
    ''' and not on an earlier call. For example, C with VZU leaves only txtVzu enabled, and V with
    ''' VS enables txtVs and txtVsBis and shows the min/max labels.
    ''' </summary>
    Public Sub revisaCalculoCaudal()
        Me.txtVzu.Enabled = True
        Me.txtVzuBis.Enabled = True
        Me.txtVs.Enabled = True
        Me.txtVsBis.Enabled = True
        Me.txtVzu.Text = 0
        Me.txtVzuBis.Text = 0
        Me.txtVs.Text = 0
        Me.txtVsBis.Text = 0
        If Me.cmbCalculo.SelectedValue = "VZU" Then
            Me.txtVs.Enabled = False
            Me.txtVsBis.Enabled = False

        Else
            Me.txtVzu.Enabled = False
            Me.txtVzuBis.Enabled = False

        End If

        If Me.cmbCaudal.SelectedValue = "C" Then
            Me.txtVsBis.Enabled = False
            Me.txtVzuBis.Enabled = False
            Me.txtVzuBis.Visible = False
            Me.txtVsBis.Visible = False
            Me.lblMin.Visible = False
            Me.lblMax.Visible = False

        Else
            Me.txtVzuBis.Visible = True
            Me.txtVsBis.Visible = True
            Me.lblMin.Visible = True
            Me.lblMax.Visible = True


        End If
    End Sub

    ''' <summary>
    ''' The type is upper-cased before matching. Linear shows BIM and hides SD, Proyecto, Almacen
    ''' and Documentos. Trimble shows BIM and hides only SD. Any other value, including the empty
    ''' default, hides BIM only.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Dim TBIM = TipoBIM.ToUpper
        Select Case TBIM
            Case "Linear".ToUpper
                Me.tsBIM.Visible = True
                Me.tsSD.Visible = False
                Me.tsProyecto.Visible = False
                Me.tsAlmacen.Visible = False
                Me.tsDocumentos.Visible = False
            Case "Trimble".ToUpper
                Me.tsSD.Visible = False
                Me.tsBIM.Visible = True
            Case Else
                Me.tsBIM.Visible = False
        End Select
    End Sub

End Class
