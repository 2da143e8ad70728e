' Checks the form's entries before they are used. fichaRevisada first calls limitesForm, which
' copies the model's minimum and maximum bounds onto each text box. It then sets empty boxes to 0,
' requires at least one checked execution item and at least one of chk100 or chk200, and asks each
' box to test its value against its bounds. The first check that fails puts focus on that box and
' throws. Any error that is not already a clsError is placed in objError and rethrown. cierratodo
' only brings the form forward.
Option Compare Text

Imports PelnoNia
Imports PelnoNia.Silenciadores
Imports PelnoNia.Silenciadores.Data
Imports belvovia.controles.superFrm
Imports belvovia.datos.Excepcion
Imports belvovia.textos.ModTextos

Partial Public Class frmMWSK
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Stops at the first failure instead of collecting every problem, so the order of the checks
    ''' decides which box gets focus and which message is shown. Returning normally means every
    ''' check passed.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            ' Bounds are loaded before any check because LimitesMira on each box tests against the
            ' limiteMinimo and limiteMaximo set there, so current model limits are picked up on
            ' every call.
            limitesForm()

            ' Empty boxes become "0" so the CDbl calls below do not fail on an empty string. Text
            ' that is not a number, such as "abc", still makes CDbl throw, and the final Catch
            ' wraps that error into objError.
            If Me.txt63i.Text = "" Then Me.txt63i.Text = 0
            If Me.txt125i.Text = "" Then Me.txt125i.Text = 0
            If Me.txt250i.Text = "" Then Me.txt250i.Text = 0
            If Me.txt500i.Text = "" Then Me.txt500i.Text = 0
            If Me.txt1000i.Text = "" Then Me.txt1000i.Text = 0
            If Me.txt2000i.Text = "" Then Me.txt2000i.Text = 0
            If Me.txt4000i.Text = "" Then Me.txt4000i.Text = 0
            If Me.txt8000i.Text = "" Then Me.txt8000i.Text = 0
            If Me.txtPOI.Text = "" Then Me.txtPOI.Text = 0

            ' Same defaulting for the AT band boxes, which are range-checked against FreLim
            ' instead of RiLim.
            If Me.txt63AT.Text = "" Then Me.txt63AT.Text = 0
            If Me.txt125AT.Text = "" Then Me.txt125AT.Text = 0
            If Me.txt250AT.Text = "" Then Me.txt250AT.Text = 0
            If Me.txt500AT.Text = "" Then Me.txt500AT.Text = 0
            If Me.txt1000AT.Text = "" Then Me.txt1000AT.Text = 0
            If Me.txt2000AT.Text = "" Then Me.txt2000AT.Text = 0
            If Me.txt4000AT.Text = "" Then Me.txt4000AT.Text = 0
            If Me.txt8000AT.Text = "" Then Me.txt8000AT.Text = 0


            ' Vzu, Vs, Apt and Lwa also get "0" here, so the calculation-mode check below sees 0
            ' as "no value" and rejects it when that value is the required one.
            If Me.txtB.Text = "" Then Me.txtB.Text = 0
            If Me.txtH.Text = "" Then Me.txtH.Text = 0
            If Me.txtVc.Text = "" Then Me.txtVc.Text = 0
            If Me.txtVs.Text = "" Then Me.txtVs.Text = 0
            If Me.txtApt.Text = "" Then Me.txtApt.Text = 0
            If Me.txtLwa.Text = "" Then Me.txtLwa.Text = 0
            If Me.txtVzu.Text = "" Then Me.txtVzu.Text = 0


            ' At least one item in cmbEjecucion must be checked, otherwise error 5202 is thrown.
            If Me.cmbEjecucion.CheckedItems.Count = 0 Then
                Throw New Exception(SacaError("5202", textosTB))
            End If

            ' Fails only when both boxes are unchecked; one or both checked passes with no error.
            If (Not Me.chk100.Checked) And (Not Me.chk200.Checked) Then
                Throw New Exception(SacaError("5209", textosTB))
            End If


            '---comprobación de valores limite mira-------------------------------
            If CDbl(Me.txt63i.Text) > 0 Then
                ' A value of 0 means "not entered" and is skipped, and so is a negative value,
                ' because only values above 0 reach LimitesMira. For example, "0" and "-5" both
                ' pass without a range check, while "7" is tested against RiLim.
                If Not Me.txt63i.LimitesMira(0, 0, False) Then
                    Me.txt63i.Focus()
                    ' The message joins the text for 5201, the band tag, a blank line and the
                    ' box's limiteText, so the user sees which field failed and its allowed range.
                    Throw New Exception(SacaError("5201", textosTB) & " F63 " & vbCrLf & vbCrLf & Me.txt63i.limiteText)
                End If
            End If

            If CDbl(Me.txt125i.Text) > 0 Then
                If Not Me.txt125i.LimitesMira(0, 0, False) Then
                    Me.txt125i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F125" & vbCrLf & vbCrLf & Me.txt125i.limiteText)
                End If
            End If

            If CDbl(Me.txt250i.Text) > 0 Then
                If Not Me.txt250i.LimitesMira(0, 0, False) Then
                    Me.txt250i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F250" & vbCrLf & vbCrLf & Me.txt250i.limiteText)
                End If
            End If

            If CDbl(Me.txt500i.Text) > 0 Then
                If Not Me.txt500i.LimitesMira(0, 0, False) Then
                    Me.txt500i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F500" & vbCrLf & vbCrLf & Me.txt500i.limiteText)
                End If
            End If

            If CDbl(Me.txt1000i.Text) > 0 Then
                If Not Me.txt1000i.LimitesMira(0, 0, False) Then
                    Me.txt1000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F1000" & vbCrLf & vbCrLf & Me.txt1000i.limiteText)
                End If
            End If

            If CDbl(Me.txt2000i.Text) > 0 Then
                If Not Me.txt2000i.LimitesMira(0, 0, False) Then
                    Me.txt2000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F2000" & vbCrLf & vbCrLf & Me.txt2000i.limiteText)
                End If
            End If

            If CDbl(Me.txt4000i.Text) > 0 Then
                If Not Me.txt4000i.LimitesMira(0, 0, False) Then
                    Me.txt4000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F4000" & vbCrLf & vbCrLf & Me.txt4000i.limiteText)
                End If
            End If

            If CDbl(Me.txt8000i.Text) > 0 Then
                If Not Me.txt8000i.LimitesMira(0, 0, False) Then
                    Me.txt8000i.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F8000" & vbCrLf & vbCrLf & Me.txt8000i.limiteText)
                End If
            End If

            If CDbl(Me.txtPOI.Text) > 0 Then
                If Not Me.txtPOI.LimitesMira(0, 0, False) Then
                    Me.txtPOI.Focus()
                    ' POI is labelled in the message with the current caption of lblBuscado
                    ' instead of a fixed band tag.
                    Throw New Exception(SacaError("5201", textosTB) & " " & Me.lblBuscado.Text & vbCrLf & vbCrLf & Me.txtPOI.limiteText)

                End If
            End If
            '----AT

            If CDbl(Me.txt63AT.Text) > 0 Then
                ' AT bands follow the same skip-if-not-positive rule as the i bands but use the
                ' FreLim bounds.
                If Not Me.txt63AT.LimitesMira(0, 0, False) Then
                    Me.txt63AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F63 " & vbCrLf & vbCrLf & Me.txt63AT.limiteText)
                End If
            End If

            If CDbl(Me.txt125AT.Text) > 0 Then
                If Not Me.txt125AT.LimitesMira(0, 0, False) Then
                    Me.txt125AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F125" & vbCrLf & vbCrLf & Me.txt125AT.limiteText)
                End If
            End If

            If CDbl(Me.txt250AT.Text) > 0 Then
                If Not Me.txt250AT.LimitesMira(0, 0, False) Then
                    Me.txt250AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F250" & vbCrLf & vbCrLf & Me.txt250AT.limiteText)
                End If
            End If

            If CDbl(Me.txt500AT.Text) > 0 Then
                If Not Me.txt500AT.LimitesMira(0, 0, False) Then
                    Me.txt500AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F500" & vbCrLf & vbCrLf & Me.txt500AT.limiteText)
                End If
            End If

            If CDbl(Me.txt1000AT.Text) > 0 Then
                If Not Me.txt1000AT.LimitesMira(0, 0, False) Then
                    Me.txt1000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F1000" & vbCrLf & vbCrLf & Me.txt1000AT.limiteText)
                End If
            End If

            If CDbl(Me.txt2000AT.Text) > 0 Then
                If Not Me.txt2000AT.LimitesMira(0, 0, False) Then
                    Me.txt2000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F2000" & vbCrLf & vbCrLf & Me.txt2000AT.limiteText)
                End If
            End If

            If CDbl(Me.txt4000AT.Text) > 0 Then
                If Not Me.txt4000AT.LimitesMira(0, 0, False) Then
                    Me.txt4000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F4000" & vbCrLf & vbCrLf & Me.txt4000AT.limiteText)
                End If
            End If

            If CDbl(Me.txt8000AT.Text) > 0 Then
                If Not Me.txt8000AT.LimitesMira(0, 0, False) Then
                    Me.txt8000AT.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " F8000" & vbCrLf & vbCrLf & Me.txt8000AT.limiteText)
                End If
            End If

            ' The selected calculation mode makes one of Vzu, Vs, Apt or Lwa required. In mode 2,
            ' for example, txtVs "0" throws 5201 with " Vs " even when 0 lies within the bounds,
            ' while the other three values are not checked at all.
            Select Case Me.cmbCalculo.SelectedValue
                Case 1
                    ' OrElse short-circuits, so LimitesMira runs only for a non-zero value. A
                    ' negative value is still range-checked here, unlike in the optional checks.
                    If (CDbl(Me.txtVzu.Text) = 0) OrElse (Not Me.txtVzu.LimitesMira(0, 0, False)) Then
                        Me.txtVzu.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbCrLf & vbCrLf & Me.txtVzu.limiteText)
                    End If

                Case 2
                    If ((CDbl(Me.txtVs.Text) = 0) OrElse (Not Me.txtVs.LimitesMira(0, 0, False))) Then
                        Me.txtVs.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vs " & vbCrLf & vbCrLf & Me.txtVs.limiteText)
                    End If

                Case 3
                    If (CDbl(Me.txtApt.Text) = 0) OrElse (Not Me.txtApt.LimitesMira(0, 0, False)) Then
                        Me.txtApt.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & Me.txtApt.limiteText)
                    End If

                Case 4
                    If (CDbl(Me.txtLwa.Text) = 0) OrElse (Not Me.txtLwa.LimitesMira(0, 0, False)) Then
                        Me.txtLwa.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Lwa " & vbCrLf & vbCrLf & Me.txtLwa.limiteText)
                    End If

                ' Any other mode, including no selection, makes all four values optional, and each
                ' is range-checked only when positive.
                Case Else
                    '--- no hay nada calculado, mira todos-todos
                    If (CDbl(Me.txtVzu.Text) > 0) AndAlso (Not Me.txtVzu.LimitesMira(0, 0, False)) Then
                        Me.txtVzu.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbCrLf & vbCrLf & Me.txtVzu.limiteText)
                    End If
                    If (CDbl(Me.txtVs.Text) > 0) AndAlso (Not Me.txtVs.LimitesMira(0, 0, False)) Then
                        Me.txtVs.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Vs " & vbCrLf & vbCrLf & Me.txtVs.limiteText)
                    End If
                    If (CDbl(Me.txtApt.Text) > 0) AndAlso (Not Me.txtApt.LimitesMira(0, 0, False)) Then
                        Me.txtApt.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & Me.txtApt.limiteText)
                    End If
                    If (CDbl(Me.txtLwa.Text) > 0) AndAlso (Not Me.txtLwa.LimitesMira(0, 0, False)) Then
                        Me.txtLwa.Focus()
                        Throw New Exception(SacaError("5201", textosTB) & " Lwa " & vbCrLf & vbCrLf & Me.txtLwa.limiteText)
                    End If
            End Select

            'dimensionales
            If CDbl(Me.txtB.Text) > 0 Then
                ' Width and height follow the optional pattern: 0 or a negative value is skipped,
                ' and only a positive value is tested against bLim or hLim.
                If Not Me.txtB.LimitesMira(0, 0, False) Then
                    Me.txtB.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " B " & vbCrLf & vbCrLf & Me.txtB.limiteText)
                End If
            End If

            If CDbl(Me.txtH.Text) > 0 Then
                If Not Me.txtH.LimitesMira(0, 0, False) Then
                    Me.txtH.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " H " & vbCrLf & vbCrLf & Me.txtH.limiteText)
                End If
            End If

            'Vc
            If CDbl(Me.txtVc.Text) > 0 Then
                ' Vc is never required by any mode and is checked only when positive.
                If Not Me.txtVc.LimitesMira(0, 0, False) Then
                    Me.txtVc.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vc " & vbCrLf & vbCrLf & Me.txtVc.limiteText)
                End If
            End If

        Catch ex As datos.Excepcion.clsError
            ' A clsError passes through unchanged so an error that is already built is not wrapped
            ' again.
            Throw ex
        Catch ex2 As Exception
            ' Other exceptions, such as a failed CDbl or the validation throws above, are stored
            ' in objError.Excepcion before objError itself is thrown, so callers get one error
            ' object for every failure.
            objError.Excepcion = ex2
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Index 0 of each limit array in iModel is the minimum and index 1 is the maximum.
    ''' fichaRevisada relies on this having run before it calls LimitesMira.
    ''' </summary>
    Private Sub limitesForm()
        Try

            ' The eight i bands and POI all share the same RiLim bounds, so one pair of limits
            ' covers all nine boxes.
            Me.txt63i.limiteMinimo = iModel.RiLim(0)
            Me.txt125i.limiteMinimo = iModel.RiLim(0)
            Me.txt250i.limiteMinimo = iModel.RiLim(0)
            Me.txt500i.limiteMinimo = iModel.RiLim(0)
            Me.txt1000i.limiteMinimo = iModel.RiLim(0)
            Me.txt2000i.limiteMinimo = iModel.RiLim(0)
            Me.txt4000i.limiteMinimo = iModel.RiLim(0)
            Me.txt8000i.limiteMinimo = iModel.RiLim(0)
            Me.txtPOI.limiteMinimo = iModel.RiLim(0)

            Me.txt63i.limiteMaximo = iModel.RiLim(1)
            Me.txt125i.limiteMaximo = iModel.RiLim(1)
            Me.txt250i.limiteMaximo = iModel.RiLim(1)
            Me.txt500i.limiteMaximo = iModel.RiLim(1)
            Me.txt1000i.limiteMaximo = iModel.RiLim(1)
            Me.txt2000i.limiteMaximo = iModel.RiLim(1)
            Me.txt4000i.limiteMaximo = iModel.RiLim(1)
            Me.txt8000i.limiteMaximo = iModel.RiLim(1)
            Me.txtPOI.limiteMaximo = iModel.RiLim(1)

            '----AT
            Me.txt63AT.limiteMinimo = iModel.FreLim(0)
            ' The eight AT bands share the FreLim pair, separate from the bounds used by the i
            ' bands.
            Me.txt125AT.limiteMinimo = iModel.FreLim(0)
            Me.txt250AT.limiteMinimo = iModel.FreLim(0)
            Me.txt500AT.limiteMinimo = iModel.FreLim(0)
            Me.txt1000AT.limiteMinimo = iModel.FreLim(0)
            Me.txt2000AT.limiteMinimo = iModel.FreLim(0)
            Me.txt4000AT.limiteMinimo = iModel.FreLim(0)
            Me.txt8000AT.limiteMinimo = iModel.FreLim(0)

            Me.txt63AT.limiteMaximo = iModel.FreLim(1)
            Me.txt125AT.limiteMaximo = iModel.FreLim(1)
            Me.txt250AT.limiteMaximo = iModel.FreLim(1)
            Me.txt500AT.limiteMaximo = iModel.FreLim(1)
            Me.txt1000AT.limiteMaximo = iModel.FreLim(1)
            Me.txt2000AT.limiteMaximo = iModel.FreLim(1)
            Me.txt4000AT.limiteMaximo = iModel.FreLim(1)
            Me.txt8000AT.limiteMaximo = iModel.FreLim(1)
            '----/AT

            'dimensionales
            Me.txtB.limiteMinimo = iModel.bLim(0)
            ' Each dimension and calculation field has its own min/max pair instead of a shared
            ' one.
            Me.txtB.limiteMaximo = iModel.bLim(1)

            Me.txtH.limiteMinimo = iModel.hLim(0)
            Me.txtH.limiteMaximo = iModel.hLim(1)

            'Vzu
            Me.txtVzu.limiteMinimo = iModel.VzuLim(0)
            ' Vzu, Vs, Apt and Lwa receive bounds even when the current mode does not require
            ' them, because the Case Else branch can still range-check any of them.
            Me.txtVzu.limiteMaximo = iModel.VzuLim(1)
            'Vs
            Me.txtVs.limiteMinimo = iModel.VsLim(0)
            Me.txtVs.limiteMaximo = iModel.VsLim(1)

            'Apt
            Me.txtApt.limiteMinimo = iModel.AptLim(0)
            Me.txtApt.limiteMaximo = iModel.AptLim(1)

            'Lwa
            Me.txtLwa.limiteMinimo = iModel.LwaLim(0)
            Me.txtLwa.limiteMaximo = iModel.LwaLim(1)

            'Vc
            Me.txtVc.limiteMinimo = iModel.VcLim(0)
            ' Vc bounds are set here, although Vc is only ever checked when its value is positive.
            Me.txtVc.limiteMaximo = iModel.VcLim(1)

        Catch ex As datos.Excepcion.clsError
            ' Same error handling as fichaRevisada: a clsError passes through, and anything else,
            ' such as a failed read from iModel, is wrapped in objError.
            Throw ex
        Catch ex2 As Exception
            objError.Excepcion = ex2
            Throw objError
        End Try
    End Sub


    ''' <summary>
    ''' Only activates the form and gives it keyboard focus. It does not close or hide anything.
    ''' </summary>
    Public Sub cierratodo()
        ' Activate brings the form to the front first, so the following Focus call lands on a
        ' window that is already active.
        Me.Activate()
        Me.Focus()
    End Sub
End Class
