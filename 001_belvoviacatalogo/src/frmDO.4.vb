' Validates, filters and fills the DO calculation form's numeric boxes. Before a calculation is
' accepted, fichaRevisada loads each box's minimum and maximum from iModel through limitesForm,
' rejects any nonzero value outside them, and requires at least one nonzero value and at least one
' locked box. Locks come from lockCajas, which every numeric or empty edit re-runs after unlocking
' the boxes that chargeTxtList collected into allTxt, so chargeTxtList has to fill allTxt first.
' FILTRO and FiltroSi build up a DataView row filter on dtModels from grid cells, and lanzame
' copies a project row into the boxes and recalculates.
Option Compare Text

Imports System.Xml.Serialization

Imports AutoMapper
Imports belvovia.datos
Imports System.Data.SqlClient
Imports belvovia.datos.mensajes
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.controles.MiBase

Imports TorraTec
Imports QuaviLia
Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports PelnoNia
Imports ZenlaToC
Imports ZenvaLio
Imports GalvaVia
Imports PeldaLix
Imports SoldeVo
Imports SLPlenum

Imports TorraTec.AudixCore
Imports SLImgLW.LWCore
Imports QuaviLia.KLPCore
Imports ZenlaTo.DifusoresCore
Imports PelnoNia.SDCore
Imports ZenlaToC.DIFCCore
Imports BraleTec.BimLCore


Partial Public Class frmDO
    Inherits belvovia.controles.frmBaseA


#Region "inicialitza"

    ''' <summary>
    ''' Runs its checks in a fixed order and stops at the first failure, focusing the offending box
    ''' so the user lands on it. Limits are reloaded first so that each range check uses the current
    ''' model. A box holding zero skips its range check, so zero always counts as not entered. A
    ''' clsError passes through unchanged, while any other exception is stored in objError and
    ''' objError is thrown instead.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            If txtVZU.Text <> 0 Then
                If Not txtVZU.LimitesMira Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If

            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
                End If
            End If

            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
                End If
            End If

            If txtX.Text <> 0 Then
                If Not txtX.LimitesMira Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If

            If txtY.Text <> 0 Then
                If Not txtY.LimitesMira Then
                    txtY.Focus()
                    Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtY.limiteText))
                End If
            End If

            If txtVMAX.Text <> 0 Then
                If Not txtVMAX.LimitesMira Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If

            If txtATK.Text <> 0 Then
                If Not txtATK.LimitesMira Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
                End If
            End If

            If txtXKR.Text <> 0 Then
                If Not txtXKR.LimitesMira Then
                    txtXKR.Focus()
                    Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
                End If
            End If

            If txtI.Text <> 0 Then
                If Not txtI.LimitesMira Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If

            If txtTV.Text <> 0 Then
                If Not txtTV.LimitesMira Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If

            ' Reached only when every nonzero box is inside its range; a form where all ten boxes
            ' are zero is refused with message 5210.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And _
                     txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And _
                     txtXKR.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' Even with values present, the form is refused unless lockCajas has disabled at least
            ' one box, that is, unless some box's value can be derived from the others. An empty
            ' allTxt also ends here, because isLockAny returns False for an empty list.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", textosTB))
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 of each iModel limit pair becomes the minimum and index 1 the maximum; these must be
    ''' set before fichaRevisada calls LimitesMira and reads limiteText.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)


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

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' With Proyecto at 0 the store form is an MDI child of the parent window, and an already open
    ''' frmAlmDif for product "DO" is restored and focused instead of opening a second one.
    ''' Otherwise a project-mode store form is shown modally and disposed once it closes.
    ''' </summary>
    Public Sub miAlmacen()

        If Proyecto = 0 Then

            For Each f As Form In Me.MdiParent.MdiChildren
                If TypeOf f Is frmAlmDif Then
                    If CType(f, frmAlmDif).miProducto = "DO" Then
                        With CType(f, frmAlmDif)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal

                        End With
                        Exit Sub
                    End If
                End If
            Next

            Dim frmNuevo As New frmAlmDif(almacenDOSR.getAlmacen, "DO", tipoForm.Normal)
            frmNuevo.MdiParent = Me.ParentForm
            frmNuevo.Show()
            frmNuevo.Focus()

        Else

            Dim frmNuevo As New frmAlmDif(almacenDOSR.getAlmacen, "DO", tipoForm.Proyecto)
            frmNuevo.ShowDialog()
            frmNuevo.Focus()
            frmNuevo.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Clauses accumulate: a nonempty Valor is joined to the current RowFilter with AND and its
    ''' Texto is appended to the message, while an empty Valor clears both. For example, with
    ''' RowFilter "TIPO='A'" and Valor "AIRE=2" the filter becomes "TIPO='A' AND AIRE=2". The total
    ''' shown afterwards is the row count of the filtered view.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")

        Try

            If Valor = "" Then
                Me.msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                Me.msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If

            Me.msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", Me.textosTB), dtModels.DefaultView.Count)

        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Turns the current grid cell into an equality clause and hands it to FILTRO; with no visible
    ''' rows it does nothing.
    ''' </summary>
    Private Sub FiltroSi()

        Try
            If Not dtModels.DefaultView.Count >= 1 Then Return


            Dim salida As String = ""
            Dim salidaText As String = ""
            Dim miCell As DataGridViewCell = dgModels.CurrentCell

            Dim miCampo As String = miCell.DataGridView.Columns(miCell.ColumnIndex).Name
            Dim miTexto As String = miCell.DataGridView.Columns(miCell.ColumnIndex).HeaderText

            ' Filters only on the columns listed in misFiltros, and only when the filter text
            ' does not already hold a clause for that column, so a column is never added twice.
            If Array.Exists(misFiltros, Function(x As String) x = miCampo) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & miCampo & "=") Then

                ' Text values are quoted with apostrophes doubled, so l'aire becomes 'l''aire'.
                ' Other values are formatted with the invariant culture, so a decimal such as 1.5
                ' is written with a point, as RowFilter expressions expect, whatever the user's
                ' culture.
                If miCell.ValueType.Name = "String" Then
                    salida = String.Format("{0}='{1}'", miCampo, Convert.ToString(miCell.Value).Replace("'", "''"))
                Else
                    salida = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", miCampo, miCell.Value)
                End If
                salidaText = String.Format("{0}={1} ", miTexto, miCell.Value)
            End If



            If salida <> "" Then Me.FILTRO(salida, salidaText)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Takes effect only when the form was opened from frmProyecto; for any other caller nothing
    ''' changes. Combos are set from the row first, then each box is filled only if it is still
    ''' enabled, so disabled boxes keep their values. Integer fields are formatted without decimals
    ''' and the rest with one or two places; for example, VZU 1500 shows as "1,500" under an en-US
    ''' culture. The row's ATOK column feeds txtATK.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then

                miNW = l("NW").ToString
                cmbTipo.SelectedValue = l("xTipo")
                cmbEjecucion.SelectedValue = l("xEjecucion")

                cmbAire.SelectedValue = l("xAire")
                cmbCompuerta.SelectedValue = l("COMPUERTA")

                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")

                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

                ' A row without a CODIGO column gets a code built from the combos just set, which
                ' is why codigoOn runs after them.
                If l.Table.Columns.Contains("CODIGO") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                _nwCode = False

                Me.BringToFront()

                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Only numeric or empty text triggers this. All boxes are unlocked first so the locks are rebuilt
    ''' from the current values rather than piling up on earlier ones.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, _
                    txtX.TextChanged, txtY.TextChanged, txtVMAX.TextChanged, txtATK.TextChanged, _
                    txtXKR.TextChanged, txtI.TextChanged, txtTV.TextChanged

        ' sender is typed Object, so Text is resolved at run time. Text that is neither numeric
        ' nor empty leaves the current locks as they are.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then

            unlockAll(allTxt)
            lockCajas()

        End If

    End Sub

    ''' <summary>
    ''' Each entry in cuadros names a box (txt plus CUADRO) and, in FUNCION, a comma-separated list
    ''' of other box names. A box that is zero and enabled is disabled when every listed box is
    ''' either nonzero or already disabled, meaning its value can come from them. Disabling one box
    ''' can satisfy another entry's condition, so the scan restarts by recursion after each change;
    ''' every restart has disabled one more box, and the recursion ends once no further box
    ''' qualifies.
    ''' </summary>
    Public Sub lockCajas()
        Dim lista As List(Of String)

        Try
            ' si no existen combinaciones (todo a cero ( de cada cuadro), bloqueamos todas las cajas.
            For Each cu As objCuadroFn In cuadros
                lista = New List(Of String)(cu.FUNCION.Split(","c))
                Dim elControl As mCaja = Me.FormCtrlByName("txt" & cu.CUADRO)
                ' For example, an entry VZU with FUNCION "APT,LWA" and values VZU 0, APT 200, LWA
                ' 0 with txtLWA disabled leaves sw True, so txtVZU is disabled.
                If elControl.valorNumerico = 0 And elControl.Enabled = True Then
                    Dim sw As Boolean = True

                    For Each catX As String In lista
                        Dim elControlaux As mCaja = Me.FormCtrlByName("txt" & catX)
                        sw = sw And (Not elControlaux.valorNumerico = 0 Or Not elControlaux.Enabled)
                    Next

                    If sw Then
                        elControl.Enabled = False
                        lockCajas()
                    End If

                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Collects only the direct children of pnCalculo whose names start with txt, so boxes nested
    ''' in other containers are not seen. Nothing here clears allTxt, so a second call adds every
    ''' box again.
    ''' </summary>
    Public Sub chargeTxtList()

        For Each c As Control In pnCalculo.Controls
            If TypeOf c Is mCaja AndAlso c.Name.StartsWith("txt") Then
                allTxt.Add(c)
            End If

        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each c As mCaja In cajas
            c.Enabled = True
        Next

    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean

        For Each c As mCaja In cajas
            If Not c.Enabled Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Joins the selected type, execution and air values with fixed segments into ten
    ''' hyphen-separated parts; with selections A, B and C the result is
    ''' "A-B-SR-F-C-000-SB-9010-VM-B0". Any exception yields Nothing instead of a code.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", _
                                     cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, _
                                     "SR", "F", cmbAire.SelectedValue, "000", "SB", "9010", "VM", "B0")
        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    ''' <summary>
    ''' Shows frmDOcode modally for the row and returns True only if the dialog ends with estado
    ''' set; a False estado or any exception gives False. The Using block disposes the dialog on
    ''' either path.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean

        Try
            Using frm As New frmDOcode(l)
                frm.ShowDialog()

                If Not frm.estado Then Throw New Exception
            End Using
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

End Class
