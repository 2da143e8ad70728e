' Loads a data row into this form's combos and boxes and then recalculates. It also keeps the
' boxes' enabled states in step with the rules in cuadros: each numeric edit re-enables every box
' in allTxt and locks again those that should stay locked. allTxt is filled by chargeTxtList, so
' until that runs, unlockAll re-enables nothing. Option Compare Text makes the "=" string tests
' here, such as the caller's name check, ignore case.
Option Compare Text

Imports System.Xml.Serialization
Imports belvovia.controles

Partial Public Class frmDQJF
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Each entry names a box by its suffix after "txt" (CUADRO) and a comma-separated list of
    ''' other box suffixes (FUNCION) that lockCajas checks it against.
    ''' </summary>
    Protected cuadros As List(Of ZenlaTo.DifusoresComun.objCuadroFn)


    ''' <summary>
    ''' Only rows sent by a caller named frmProyecto are loaded. A disabled box keeps its current
    ''' text instead of taking the row's value.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        ' Any failure, such as an empty column making CInt throw, stops filling the
        ' remaining fields and is shown to the user.
        Try
            If llamado.Name = "frmProyecto" Then
                miNW = l("NW").ToString
                _SK = l("SK_CODIGO").ToString
                _SKTexto = l("SK_TEXTO").ToString
                cmbTipo.SelectedValue = l("xTipo")
                cmbEjecucion.SelectedValue = l("xEjecucion")
                cmbLamasDis.SelectedValue = l("xLamasPosicion")
                cmbAire.SelectedValue = l("AIRE")
                cmbCompuerta.SelectedValue = l("COMPUERTA")
                cmbVena.SelectedValue = l("xVenaAire")
                cmbTecho.SelectedValue = l("TECHO")
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                ' A row without a CODIGO column gets a code built from the combo values just set.
                If l.Table.Columns.Contains("CODIGO") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False
                BringToFront()
                ' Runs after every field is filled, so the calculation sees the whole row.
                Calcula()
            End If
        Catch ex As Exception : MsgBox(ex.Message) : End Try
    End Sub

    ''' <summary>
    ''' Text that is neither numeric nor empty leaves enabled states as they are. Otherwise all
    ''' boxes are unlocked first, so a box whose conditions no longer hold becomes editable again.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' A box is disabled when it is enabled, its value is zero, and every box in its function list
    ''' is nonzero or disabled. For example, X with functions "Y,VZU", Y=2.5 and VZU disabled, gets
    ''' locked. Each recursive call follows one new lock, so boxes that depend on a just-locked box
    ''' are re-checked.
    ''' </summary>
    Sub lockCajas()
        Try
            For Each cl As ZenlaTo.DifusoresComun.objCuadroFn In cuadros
                ' The split does no trimming, so each name must match a control suffix exactly.
                Dim funcion As List(Of String) = New List(Of String)(cl.FUNCION.Split(",")) 'funciones de este cuadro
                Dim cuadro As mCaja = FormCtrlByName("txt" & cl.CUADRO)                'extrae el campo cuadro
                If cuadro.valorNumerico = 0 And cuadro.Enabled Then
                    Dim cmp2 As Boolean = True                                           'uso para hacer AND en la validacion
                    For Each cmptexto As String In funcion                      'para cada fucion del cuadro         
                        Dim cmp1 As mCaja = FormCtrlByName("txt" & cmptexto)           'extrae el campo para esta funcion del cuadro actual
                        cmp2 = cmp2 And (cmp1.valorNumerico <> 0 Or Not cmp1.Enabled)  'realiza la operacion AND para ver si cumple o no
                    Next

                    If cmp2 Then 'Si se cumplen todas las condiciones se bloquea la cuadro
                        cuadro.Enabled = False
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception : MsgBox(ex.Message) : End Try

    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo are scanned, and calling this twice adds every box twice.
    ''' </summary>
    Sub chargeTxtList()
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is mCaja AndAlso ctr.Name.StartsWith("txt") Then
                allTxt.Add(ctr)
            End If
        Next
    End Sub


    Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each caja As Control In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as one box is disabled; an empty list gives False.
    ''' </summary>
    Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each caja As Control In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Builds 13 dash-separated parts: the four combo values, fixed middle parts, then "PS-L9010-A"
    ''' when air is "Z" or "P0-0000-C" otherwise. A null air value makes Equals throw, which returns
    ''' Nothing.
    ''' </summary>
    Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}",
                      cmbTipo.SelectedValue,    'construir un string para compara no solo con el codigoBase
                      cmbEjecucion.SelectedValue,
                      cmbLamasDis.SelectedValue,
                      cmbAire.SelectedValue,
                      "310",
                      "SB",
                      "9010",
                      "000",
                      If(cmbAire.SelectedValue.Equals("Z"), "PS", "P0"),
                      If(cmbAire.SelectedValue.Equals("Z"), "L9010", "0000"),
                      If(cmbAire.SelectedValue.Equals("Z"), "A", "C"),
                      "SM",
                      "A0")
        Catch ex As Exception : Return Nothing : End Try
    End Function
    ''' <summary>
    ''' Returns False when the modal dialog ends with estado False or anything throws, and True
    ''' otherwise; Using disposes the dialog either way.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using cod As New frmDQJFcode(l)
                cod.ShowDialog()
                If Not cod.estado Then Throw New Exception
            End Using
        Catch ex As Exception : Return False : End Try
        Return True
    End Function

End Class
