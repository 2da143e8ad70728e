' Loads a stored combination row back into the form's selectors and input boxes, then
' recalculates. Option Compare Text makes every string comparison here case-insensitive, including
' the caller-name check and the AIRE cases.
Option Compare Text
Partial Public Class frmCOMBIDQJ
  Inherits belvovia.controles.frmBaseA

  Private llamado As Form

  ''' <summary>
  ''' Runs only when the calling form is named frmProyecto; for any other caller the row is ignored.
  ''' Any exception, such as a non-numeric value failing CInt or CDbl, is shown through msgError
  ''' instead of propagating.
  ''' </summary>
  Public Sub lanzame(l As DataRow)
    Try
      If llamado.Name = "frmProyecto" Then
        cmbNW.SelectedValue = l("NW")
        cmbAire.SelectedValue = l("AIRE")
        cmbPlaca.SelectedValue = l("PLACA")
        cmbCompuerta.SelectedValue = l("SAKCOMPUERTA")
        cmbJunta.SelectedValue = l("SAKJUNTA")
        ' AIRE "Z" fills only the supply-side fields, "A" fills only the extract-side fields, and
        ' any other value fills both sets.
        Select Case l("AIRE")
          Case Is = "Z"
            ' Only enabled boxes are written, so disabled fields keep their contents; "#,##0"
            ' turns 1234 into 1,234 using the current culture's separators.
            If txtVzu.Enabled = True Then
              txtVzu.Text = Format(CInt(l("VZU").ToString), "#,##0")
            End If
            If txtAptzu.Enabled = True Then
              txtAptzu.Text = Format(CInt(l("APTZU").ToString), "#0")
            End If
            If txtLwazu.Enabled = True Then
              txtLwazu.Text = Format(CInt(l("LWAZU").ToString), "#0")
            End If
          Case Is = "A"
            If txtVab.Enabled = True Then
              txtVab.Text = Format(CInt(l("VAB").ToString), "#,##0")
            End If
            If txtAptab.Enabled = True Then
              txtAptab.Text = Format(CInt(l("APTAB").ToString), "#0")
            End If
            If txtLwaab.Enabled = True Then
              txtLwaab.Text = Format(CInt(l("LWAAB").ToString), "#0")
            End If
          Case Else
            If txtVzu.Enabled = True Then
              txtVzu.Text = Format(CInt(l("VZU").ToString), "#,##0")
            End If
            If txtAptzu.Enabled = True Then
              txtAptzu.Text = Format(CInt(l("APTZU").ToString), "#0")
            End If
            If txtLwazu.Enabled = True Then
              txtLwazu.Text = Format(CInt(l("LWAZU").ToString), "#0")
            End If
            If txtVab.Enabled = True Then
              txtVab.Text = Format(CInt(l("VAB").ToString), "#,##0")
            End If
            If txtAptab.Enabled = True Then
              txtAptab.Text = Format(CInt(l("APTAB").ToString), "#0")
            End If
            If txtLwaab.Enabled = True Then
              txtLwaab.Text = Format(CInt(l("LWAAB").ToString), "#0")
            End If
        End Select
        If txtX.Enabled = True Then
          ' Decimal fields are parsed with CDbl and shown with a fixed number of decimals, so a
          ' value of 0.5 displays as 0.50.
          txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
        End If
        If txtVmax.Enabled = True Then
          txtVmax.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
        End If
        If txtAtk.Enabled = True Then
          txtAtk.Text = Format(CDbl(l("ATK").ToString), "#0.0")
        End If
        If txtXkr.Enabled = True Then
          txtXkr.Text = Format(CDbl(l("XKR").ToString), "#0.0")
        End If
        If txtI.Enabled = True Then
          txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
        End If
        If txtTv.Enabled = True Then
          txtTv.Text = Format(CDbl(l("TV").ToString), "#0.00")
        End If
        Me.BringToFront()
        ' Calcula runs after every field has been filled, so it works from the restored values.
        Calcula()
      End If
    Catch ex As Exception
      msgError(ex.Message)
    End Try
  End Sub
End Class
