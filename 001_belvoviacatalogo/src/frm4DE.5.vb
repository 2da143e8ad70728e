' Fills the 4DE calculation form from a project row, disables input boxes that other boxes can
' determine, and builds the product code. lanzame sets the combos first, because codigoOn reads
' them, then fills the enabled boxes and calls Calcula. A numeric or empty edit in a watched box
' re-enables every box gathered by chargeTxtList and reruns lockCajas. Option Compare Text makes
' string comparisons here case-insensitive, so "ssk" matches "SSK".
Option Compare Text

Imports ZenlaTo.DifusoresComun
Imports ZenlaTo.Coanda
Imports ZenlaTo
Imports BELVOVIA.Calculators.SoldeVo


Partial Public Class frm4DE
    Inherits controles.frmBaseA

    Public Sub lanzame(l As DataRow)
        Try
            ' Any failure in this method, such as a missing column or a value that is not numeric,
            ' is shown to the user, and the form keeps whatever was filled before it.
            If llamado.Name <> "frmProyecto" Then Return
            miNW = CInt(l("NW").ToString)

            ' A row with xTipo carries its own codes. Compuerta is "100" when COMPUERTA is "100",
            ' otherwise "0" for xCompuerta "SN" and "50" for any other value.
            If l.Table.Columns.Contains("xTipo") Then 'estaq tabla viene de frmproyectosubir
                cmbTipo.SelectedValue = l("xTipo")
                cmbAire.SelectedValue = l("xAire")
                cmbVena.SelectedValue = l("xVenaAire")
                cmbCorredera.SelectedValue = l("xCompuerta")
                cmbCompuerta.SelectedValue = If(l("COMPUERTA").ToString = "100", "100", If(l("xCompuerta").ToString = "SN", "0", "50"))

            Else
                ' Rows without xTipo get the fixed type 4DE. SAK "SSK" gives corredera "SS" and
                ' compuerta "50", and any other SAK gives "SN" and "0", unless COMPUERTA is "100".
                cmbTipo.SelectedValue = "4DE"
                cmbAire.SelectedValue = l("AIRE")
                cmbVena.SelectedValue = l("LAMAS")
                cmbCorredera.SelectedValue = If(l("SAK").ToString = "SSK", "SS", "SN")
                cmbCompuerta.SelectedValue = If(l("COMPUERTA").ToString = "100", "100", If(l("SAK").ToString = "SSK", "50", "0"))
            End If

            ' Each assignment can raise txt_TextChanged, which recomputes the locks, so a later
            ' Enabled check may see a box that earlier values have just locked.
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
            If l.Table.Columns.Contains("xTipo") Then 'estaq tabla viene de frmproyectosubir
                miNwCode = CStr(l("CODIGO"))
            Else
                ' This relies on the combos set above, since codigoOn builds the code from their
                ' selected values.
                miNwCode = codigoOn()
            End If
            _nwCode = False
            BringToFront()
            Calcula()
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            ' Unlocking everything first makes the locks follow only the current values. Other text that
            ' is not numeric leaves the locks as they are.
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' A box is disabled when it is enabled and holds zero, and every box named in its FUNCION list
    ''' is nonzero or disabled. For example, txtX with FUNCION "Y,VMAX" is locked when Y is 2.5 and
    ''' txtVMAX is disabled.
    ''' </summary>
    Public Sub lockCajas()
        Try

            For Each _q As objCuadroFn In cuadros
                Dim f As New List(Of String)(_q.FUNCION.Split(","c))
                Dim _cT As controles.mCaja = FormCtrlByName("txt" & _q.CUADRO)
                If _cT.valorNumerico = 0 And _cT.Enabled Then
                    Dim _lockFn As Boolean = True
                    For Each _f As String In f
                        Dim _cF As controles.mCaja = FormCtrlByName("txt" & _f)
                        _lockFn = _lockFn And (_cF.valorNumerico <> 0 Or Not _cF.Enabled)
                    Next
                    If _lockFn Then
                        _cT.Enabled = False
                        ' Disabling one box can satisfy another rule, so the scan restarts. Each
                        ' nested call disables at least one more box, which ends the recursion.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnCalculo are collected. unlockAll(allTxt) can re-enable only the
    ''' boxes that are in this list.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each c As Control In pnCalculo.Controls
            If TypeOf (c) Is controles.mCaja AndAlso (c.Name.StartsWith("txt")) Then allTxt.Add(CType(c, controles.mCaja))
        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of controles.mCaja))
        For Each c As controles.mCaja In cajas
            c.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Returns False for an empty list.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of controles.mCaja)) As Boolean
        For Each c As controles.mCaja In cajas
            If Not c.Enabled Then Return True
        Next
        Return False
    End Function
    Public Function codigoOn() As String
        Try
            ' Builds ten hyphen-joined parts, four from the combos and the rest fixed. With type
            ' 4DE and corredera SS, the parts come out as 4DE, the air value, 000, SB, 9010,
            ' L9010, the vena value, SM, SS and B0. Any exception returns Nothing.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}", cmbTipo.SelectedValue, cmbAire.SelectedValue, "000", "SB", "9010", "L9010", cmbVena.SelectedValue, "SM", cmbCorredera.SelectedValue, "B0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using frm As New frm4DEcode(l)
                frm.ShowDialog()
                ' A false estado after the dialog closes is turned into an exception, so the
                ' caller gets False.
                If Not frm.estado Then Throw New Exception
            End Using
            Return True
        Catch ex As Exception : Return False : End Try
    End Function
End Class
