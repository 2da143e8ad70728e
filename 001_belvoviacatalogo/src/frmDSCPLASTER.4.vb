' Builds the result grid's columns, shows the selected row in the read-only result fields, and
' checks and bounds the input boxes before a search. Estilo runs on every bind and adds an
' optional column only when its box is flagged for the grid or the results hold a positive total
' for it. Moving the current cell feeds CARGAFICHA; a double click offers to store the row.
' fichaRevisada first calls limitesForm, which reads the ranges from the iModel already in place,
' so an iModel must exist before the first check.
Option Compare Text

Imports belvovia.controles

Imports ZenlaTo.Difusores
Imports belvovia.datos.util

Imports AutoMapper
Imports belvovia.calculators.impulsion
Imports belvovia.datos
Imports Unity
Imports BELVOVIA.Luft.Documentation.API.Client
Imports System.Drawing
Imports BELVOVIA.PIM.API.Models
Imports BELVOVIA.Calculators.Extensions

Partial Public Class frmDSCPLASTER
    Inherits frmBaseA

#Region "EVENTOS"


    ''' <summary>
    ''' Columns are rebuilt from scratch in display order. Each miCol receives the grid as its first
    ''' argument and is not kept in a variable.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()

        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        With df
#Region "COLUMNAS 0-17"

            Dim c1 As New miCol(df, "TIPO", "Mod.", 30, True, alin.izq)

            Dim c2 As New miCol(df, "RANURAS", "S", 20, True, alin.izq, SacaError("RANURAS", superFrm.textosTB), True)
            If cmbAire.SelectedValue = "Z" Then
                ' The LAMAS column is added only for air "Z".
                Dim c2a As New miCol(df, "LAMAS", "L", 20, False, alin.izq, SacaError("LAMAS", superFrm.textosTB), True)
            End If
            Dim c3 As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.der, "[m³/h]", True, False)
            Dim c4 As New miCol(df, "APT", "Δpt", 30, False, alin.der, "[Pa]", True, False)
            Dim c5 As New miCol(df, "LWA", "Lwa", 30, False, alin.der, "[dB(A)]", True, False)

            ' The sums read dtModels, not the table being bound, and Field(Of Double) throws on a
            ' null or non-Double value. Example: if every row has X = 0 and txtX is not flagged
            ' for the grid, the x column is left out.
            If txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then Dim c9 As New miCol(df, "X", "x", 30, False, alin.der, "[m]", True, False)
            If txtY.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then Dim c10 As New miCol(df, "Y", "y", 30, False, alin.der, "[m]", True, False)
            If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then Dim c11 As New miCol(df, "VMAX", "Vmax", 30, False, alin.der, "[m/s]", True, False)
            If txtATK.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then Dim c12 As New miCol(df, "ATOK", "ΔtK", 30, False, alin.der, "[k]", True, False)
            If txtXKR.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then Dim c15 As New miCol(df, "XKR", "Xkr", 30, False, alin.der, "[m]", True, False)
            If txtATH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then Dim c13 As New miCol(df, "ATOH", "Δt", 30, False, alin.der, "[k]", True, False)
            If txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then Dim c7 As New miCol(df, "I", "I", 30, False, alin.der, "", True, False)
            If txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then Dim c18 As New miCol(df, "TV", "TV", 30, False, alin.der, "", True, False)

            ' Runs only after every column exists and receives the width of the grid's panel.
            df.reCol(spcGrande.Panel2.Width)
#End Region
        End With
    End Sub

    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try

            ' An empty table has no row to show, so the fields keep their previous values.
            If dtModels.Rows.Count <= 0 Then
                Return
            End If

            ' The row comes from DefaultView at the grid index, so the sorted and filtered order
            ' is respected. Any failure, such as no current row during a rebind, is silently
            ' ignored below.
            Dim row As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row

            CARGAFICHA(row)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Header clicks carry index -1 and are ignored. On Yes, the current row is added to the
        ' DSCPL stock.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim f As New controles.frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
            f.ShowDialog()
            If f.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                almacenDSCPL.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            f.Dispose()
        End If
    End Sub
#End Region

#Region "FICHA"

    ''' <summary>
    ''' Integer fields go through CInt, which rounds half to even, so a VZU of 1234.5 shows "1234"
    ''' and 1235.5 shows "1236". The other fields keep one or two decimals, so an X of 3.14159 shows
    ''' "3.1".
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
            rX.Text = CDbl(Lin("X")).ToString("#0.0")
            rY.Text = CDbl(Lin("Y")).ToString("#0.0")
            rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            rATK.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            rXKR.Text = CDbl(Lin("XKR")).ToString("#0.0")
            rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            rI.Text = CDbl(Lin("I")).ToString("#0.0")
            rTv.Text = CDbl(Lin("TV")).ToString("#0.00")

        Catch ex2 As datos.Excepcion.clsError
            Throw ex2
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

#Region "Llamadas"
    Private Sub Navegar(ByVal ruta As String)
        Try
            ' A path that does not exist navigates to an empty address instead of failing.
            visorHtml.Navigate(If(System.IO.File.Exists(ruta), ruta, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub fichaRevisada()
        Try

            '///////////////////////////////// L
            If Not IsNumeric(txtL.Text) Then txtL.Text = 0
            ' The ranges are recalculated from the current length before any check, because the
            ' VZU range depends on L.
            limitesForm()

            ' L is always checked; each of the other boxes is checked only when it is not 0, since
            ' 0 means no value was given.
            If Not txtL.LimitesMira(0, 0, False) Then
                txtL.Focus()
                ' The message is the localised text, the field label, a blank line, and the box's
                ' limit text.
                Throw New Exception(String.Format("{0} L {1}{2}",
                                       SacaError("5201", superFrm.textosTB),
                                       vbCrLf & vbCrLf, txtL.limiteText))
            End If

            '///////////////////////////////// VZU
            If CDbl(txtVZU.Text) <> 0.0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If

            '///////////////////////////////// LWA
            If CDbl(txtLWA.Text) <> 0.0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtLWA.limiteText))
                End If
            End If

            '///////////////////////////////// APT
            If CDbl(txtAPT.Text) <> 0.0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtAPT.limiteText))
                End If
            End If
            '/////////////////////////////////////x
            If CDbl(txtX.Text) <> 0.0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If
            '/////////////////////////////////////y
            If CDbl(txtY.Text) <> 0.0 Then
                If Not txtY.LimitesMira(0, 0, False) Then
                    txtY.Focus()
                    Throw New Exception(String.Format("{0} y {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtY.limiteText))
                End If
            End If
            '/////////////////////////////////////Vmax
            If CDbl(txtVMAX.Text) <> 0.0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If
            '/////////////////////////////////////atok
            If CDbl(txtATK.Text) <> 0.0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtATK.limiteText))
                End If
            End If
            '/////////////////////////////////////Xkr
            If CDbl(txtXKR.Text) <> 0.0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus()
                    Throw New Exception(String.Format("{0} Xkr {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtXKR.limiteText))
                End If
            End If
            '/////////////////////////////////////Ath
            If CDbl(txtATH.Text) <> 0.0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then
                    txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δth {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtATH.limiteText))
                End If
            End If
            '/////////////////////////////////////I
            If CDbl(txtI.Text) <> 0.0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If
            '/////////////////////////////////////Tv
            If CDbl(txtTV.Text) <> 0.0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}",
                                           SacaError("5201", superFrm.textosTB),
                                           vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If

            ' With every box at 0 there is nothing to search for, so focus returns to VZU and the
            ' search is refused.
            If CDbl(txtVZU.Text) = 0.0 And CDbl(txtAPT.Text) = 0.0 And
            CDbl(txtLWA.Text) = 0.0 And CDbl(txtX.Text) = 0.0 And
            CDbl(txtY.Text) = 0.0 And CDbl(txtVMAX.Text) = 0.0 And
            CDbl(txtATK.Text) = 0.0 And CDbl(txtXKR.Text) = 0.0 And
            CDbl(txtATH.Text) = 0.0 And CDbl(txtI.Text) = 0.0 And
            CDbl(txtTV.Text) = 0.0 Then

                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If

            'Forzamos a introducir al menos un valor entre las variables
            If Not isLockAny(allTxt) Then
                ' lockCajas disables a box only when all of its source boxes are filled or
                ' derived. This check therefore also refuses input that is too sparse to determine
                ' any box.
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
        Catch ex2 As datos.Excepcion.clsError
            Throw ex2
        Catch ex As Exception
            ' Plain exceptions are wrapped in the shared objError so that callers see only
            ' clsError.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Sets each box's allowed range. Only VZU depends on the length; every other range comes from
    ''' a fixed pair on iModel, with index 0 as the minimum and 1 as the maximum. txtL must hold
    ''' numeric text because of the CInt conversion, and iModel must not be Nothing.
    ''' </summary>
    Private Sub limitesForm()

        Try
            Dim minL As Integer = 200
            Dim maxL As Integer = 99999

            Dim minVzu As Integer
            Dim maxVzu As Integer
            ' Both calls pass the same length: element 0 of the result is the lower VZU bound and
            ' element 1 the upper.
            minVzu = iModel.VZULimDsc(CInt(txtL.Text))(0)
            maxVzu = iModel.VZULimDsc(CInt(txtL.Text))(1)


            ' L is accepted from 200 to 99999.
            txtL.limiteMinimo = minL
            txtL.limiteMaximo = maxL

            txtVZU.limiteMinimo = minVzu
            txtVZU.limiteMaximo = maxVzu

            ' These ranges do not depend on the length or the air value.
            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)

            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)

            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)

            txtY.limiteMinimo = iModel.YLim(0)
            txtY.limiteMaximo = iModel.YLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)

            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)

        Catch ex2 As datos.Excepcion.clsError
            Throw ex2
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


#End Region


End Class
