' Holds the range, storage-window, row-loading, regulation-display and confirmation routines of
' the frmVRAQnew form. limitesForm takes the allowed Vs range from the selected motor and asks
' iModel for the Vzu range, then sets min/max limits on the input boxes. lanzame fills the
' selectors and boxes from a DataRow and then runs Calcula. sacaRegulacion shows regulation values
' from a result row, and ReglerEnd decides whether that row needs a confirmation dialog.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports ZenvaLio.Reguladores
Imports ZenvaLio.Reguladores.Motores.DTOs

Partial Public Class frmVRAQnew
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Sets the allowed ranges of the Vzu, Vs, Apt and Lwa input boxes; any failure in the outer
    ''' Try leaves all limits as they were.
    ''' </summary>
    Private Sub limitesForm()
        Try

            Dim vzuMax As Integer = 0
            Dim vzuMin As Integer = 0
            ' The Vs range comes from the DTO of the selected motor; with no motor found the cast
            ' yields Nothing and reading vsMin throws to the outer Catch.
            Dim vsMin As Double = DirectCast(iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue), MotoresDTO).vsMin
            Dim vsMax As Double = DirectCast(iModel.MotoresNew.sacaMotor(cmbMotor.SelectedValue), MotoresDTO).vsMax
            Dim aptMin As Integer = 50
            Dim aptMax As Integer = 1000
            Dim lwaOffMin As Integer = 25
            Dim lwaOffMax As Integer = 100

            ' Two slots, index 0 for the minimum and 1 for the maximum, both starting at zero.
            Dim limVzu = New Integer(1) {}

            Try
                ' When a B or H selector has value "0", an empty string is passed in place of its
                ' list item.
                limVzu = iModel.SacaVzuVRAQ(cmbMotor.SelectedValue, cmbEjecucion.SelectedValue, vsMin, vsMax, cmbB.SelectedItem, cmbH.SelectedItem, If(cmbB.SelectedValue = "0", "", lstB.SelectedItem), If(cmbH.SelectedValue = "0", "", lstH.SelectedItem))
            Catch ex As Exception

            End Try


            ' If SacaVzuVRAQ threw, the array still holds its two zeros, so both Vzu boxes get
            ' limits 0 to 0.
            vzuMin = limVzu(0)
            vzuMax = limVzu(1)

            txtVzu.limiteMinimo = vzuMin
            txtVzu.limiteMaximo = vzuMax
            txtVzuBis.limiteMinimo = vzuMin
            txtVzuBis.limiteMaximo = vzuMax
            txtVs.limiteMinimo = vsMin
            txtVs.limiteMaximo = vsMax
            txtVsBis.limiteMinimo = vsMin
            txtVsBis.limiteMaximo = vsMax
            txtApt.limiteMinimo = aptMin
            txtApt.limiteMaximo = aptMax
            txtLwaST.limiteMinimo = lwaOffMin
            txtLwaST.limiteMaximo = lwaOffMax
            txtLwaAB.limiteMinimo = lwaOffMin
            txtLwaAB.limiteMaximo = lwaOffMax


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens the storage list for "VRAQ", passing the current txtVsBis and txtVzuBis texts in a
    ''' dictionary.
    ''' </summary>
    Public Sub miAlmacen()

        ' With Proyecto 0 the list is a non-modal MDI child; otherwise it is shown modally and
        ' disposed on close.
        If Proyecto = 0 Then

            ' An open storage window for "VRAQ" is brought back to the front instead of creating a
            ' second one, and the method returns.
            For Each ventana In Me.MdiParent.MdiChildren
                If TypeOf ventana Is frmAlmacenREG AndAlso (DirectCast(ventana, frmAlmacenREG).miProducto = "VRAQ") Then
                    With DirectCast(ventana, frmAlmacenREG)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Return
                End If
            Next

            Dim dt As DataTable = almacenVRAQ.getAlmacen
            With New frmAlmacenREG(dt, "VRAQ", 0, New Dictionary(Of String, String)() From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With

        Else

            Dim dt As DataTable = almacenVRAQ.getAlmacen
            With New frmAlmacenREG(dt, "VRAQ", 9, New Dictionary(Of String, String)() From {{"txtVsBis", txtVsBis.Text}, {"txtVzuBis", txtVzuBis.Text}})
                .ShowDialog()
                .Focus()
                .Dispose()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Loads a saved row into the form's selectors and boxes, then recalculates; errors go to
    ''' msgError.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)

        Try

            ' Only rows sent from frmProyecto are loaded. A null llamado throws here and the
            ' error is shown.
            If llamado.Name = "frmProyecto" Then

                cmbModelo.SelectedValue = l("MODELO")
                cmbEjecucion.SelectedValue = l("EJECUCION")
                cmbB.SelectedItem = l("B")
                ' Each list selection is reset to its first entry after the matching B or H value
                ' is chosen.
                lstB.SelectedIndex = 0
                cmbH.SelectedItem = l("H")
                lstH.SelectedIndex = 0
                cmbMotor.SelectedValue = l("MOTOR")
                cmbDS.SelectedValue = l("DS").ToString
                cmbMaterial.SelectedValue = l("MATERIAL").ToString
                cmbModo.SelectedValue = l("MODO")
                cmbCompuerta.SelectedValue = l("COMPUERTA").ToString
                chkZSQ.Checked = If(l("ZSQ") = "ZSQ", True, False)
                ' Caudal becomes "V" only when the row has a VZU_bis column whose text is not "0";
                ' a row without that column, or with "0", gives "C".
                cmbCaudal.SelectedValue = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", "V", "C")
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                ' The same test decides the second Vzu box; when it fails the box is set to 0.
                txtVzuBis.Text = If(l.Table.Columns.Contains("VZU_bis") AndAlso l("VZU_bis").ToString <> "0", String.Format("{0:#,##0}", l("VZU_bis").ToString), 0)
                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)

                ' Calcula runs only after every selector and box above holds the row's values.
                Calcula()

            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the regulation panel and copies the nominal, min and max values from the result row
    ''' into its boxes.
    ''' </summary>
    Public Sub sacaRegulacion(ByVal lin As DataRow)

        pnEIK.Visible = True
        txtCN12.Text = CInt(lin("rVZUnom"))
        txtCNmin.Text = String.Format("{0:#,##0}", lin("rVZUmin").ToString)
        txtCNmax.Text = String.Format("{0:#,##0}", lin("rVZUmax").ToString)
        txtTPmin.Text = String.Format("{0:#,##0}", lin("rTPmin").ToString)
        txtTPmax.Text = String.Format("{0:#,##0}", lin("rTPmax").ToString)
        txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
        txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)

        ' When rTPmax is below MOTORAJUSTEMINIMO both TP boxes turn red with white text; otherwise
        ' they go back to a white background with blue text.
        If lin("rTPmax") < lin("MOTORAJUSTEMINIMO") Then
            txtTPmin.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmax.BackColor = Color.FromArgb(255, 0, 51)
            txtTPmin.ForeColor = Color.FromArgb(255, 255, 255)
            txtTPmax.ForeColor = Color.FromArgb(255, 255, 255)
        Else
            txtTPmin.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmax.BackColor = Color.FromArgb(255, 255, 255)
            txtTPmin.ForeColor = Color.FromArgb(0, 0, 254)
            txtTPmax.ForeColor = Color.FromArgb(0, 0, 254)
        End If


    End Sub

    ''' <summary>
    ''' Returns True at once for any motor other than "A000"; for "A000" it returns True only if the
    ''' regler dialog closes with Yes.
    ''' </summary>
    Public Function ReglerEnd(ByVal vraq As DataRow) As Boolean

        Try

            ' A Nothing row skips the block and the function returns its default, False.
            If Not IsNothing(vraq) Then

                If Not vraq("MOTOR").Equals("A000") Then Return True

                Using regler As New frmVRAQregler(vraq)

                    regler.ShowDialog()

                    If regler.DialogResult = Windows.Forms.DialogResult.Yes Then
                        Return True
                    Else
                        Return False
                    End If

                End Using
            End If

        Catch ex As Exception
            ' Any exception, including one from the dialog, also gives False.
            Return False
        End Try

    End Function

End Class
