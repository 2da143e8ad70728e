' Fills the selection combos of frmCULTRASL with fixed code lists and keeps the dependent inputs
' in step when a selection changes. Each Ini routine builds a list of cmbItems and passes it to
' IniCombo with a default ID. Change handlers then rebuild dependent combos, switch which
' temperature fields can be edited, convert the volume and primary values between their two units,
' and finish by calling limitesForm. The fields OldVr and lVpr hold the previous unit selections,
' so a conversion runs only when the unit really changes. Option Compare Text makes the = and <>
' string tests here case-insensitive, while the .Equals calls still compare exactly.
Option Compare Text

Imports BELVOVIA.Calculators.SLDTO
Imports System.Threading.Thread
Imports BELVOVIA.Reports.Catalogo
Imports AutoMapper

Partial Public Class frmCULTRASL
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Converts the text in txtVr when the unit in cmbVrVar changes, with OldVr as the unit being
    ''' left. Selecting "volt" always resets the value to 10. Moving into "vmh" or "vls" from "volt"
    ''' reloads the model value through fijaVolumen, and moving between "vmh" and "vls" scales the
    ''' current number by 3.6. Any other pair of units leaves the text alone.
    ''' </summary>
    Private Sub cmbVr_SelectedChanged(sender As Object, e As EventArgs) Handles cmbVrVar.SelectedValueChanged
        Dim _selval As String = sender.SelectedValue
        ' Empty or non-numeric text is read as 0 here, before any branch runs.
        Dim _val As Double = If(IsNumeric(txtVr.Text), CDbl(txtVr.Text), 0)
        Select Case _selval
            Case "volt"
                txtVr.Text = 10
            Case "vmh"
                If OldVr = "volt" Then txtVr.Text = fijaVolumen(_selval)
                ' From "vls" to "vmh" the value is multiplied and rounded to a whole number, so
                ' 12.5 becomes 45 and shows as "45".
                If OldVr = "vls" Then txtVr.Text = Math.Round(_val * 3.6).ToString("#0")
            Case "vls"
                If OldVr = "volt" Then txtVr.Text = fijaVolumen(_selval)
                ' From "vmh" to "vls" the value is divided and keeps one decimal, so 100 becomes
                ' 27.777... and shows as 27.8.
                If OldVr = "vmh" Then txtVr.Text = Math.Round(_val / 3.6, 1).ToString("#0.0")
        End Select
        ' OldVr is updated only after the conversion, because the next change reads it as the
        ' previous unit; limitesForm then sees the converted text.
        OldVr = _selval
        limitesForm()
    End Sub

    ''' <summary>
    ''' Returns the volume for unit var. For "vmh" it is the model's VzuVal for the current cmbNW
    ''' and cmbInstalacion codes, rounded to a whole number. For "vls" it is that value divided by
    ''' 3.6 with one decimal. Otherwise the current txtVr text is parsed, so that text must be
    ''' numeric. The rounding goes through ToString and back through CDbl, and Math.Round rounds
    ''' halves to even. Callers assign the Double straight to Text, so a result like 28.0 appears as
    ''' "28".
    ''' </summary>
    Public Function fijaVolumen(ByVal [var] As String) As Double
        If [var] = "vmh" Then
            Return CDbl(Math.Round(_iModel.VzuVal(CStr(cmbNW.SelectedValue), CStr(cmbInstalacion.SelectedValue))).ToString("#0"))
        ElseIf [var] = "vls" Then
            Return CDbl(Math.Round(_iModel.VzuVal(CStr(cmbNW.SelectedValue), CStr(cmbInstalacion.SelectedValue)) / 3.6, 1).ToString("#0.0"))
        Else
            Return CDbl(txtVr.Text)
        End If
    End Function

    ''' <summary>
    ''' Converts txtVpr only when the lstVpr index differs from lVpr, the index saved on the
    ''' previous call. Index 0 multiplies by 3.6 and any other index divides by it, both shown with
    ''' one decimal, so 10.0 becomes 36.0 and converts back to 10.0. Unlike the volume handler, this
    ''' one has no numeric check before CDbl, so txtVpr must already hold a number.
    ''' </summary>
    Private Sub lstVpr_SelectedChanged(sender As Object, e As EventArgs) Handles lstVpr.SelectedValueChanged

        Dim _val As Double = CDbl(txtVpr.Text)

        If lVpr <> sender.SelectedIndex Then
            If sender.SelectedIndex = 0 Then
                txtVpr.Text = (_val * 3.6).ToString("#0.0")
            Else
                txtVpr.Text = Math.Round(_val / 3.6, 1).ToString("#0.0")
            End If
        End If
        ' The index is saved after converting, so a repeated event with the same index does not
        ' scale the value twice.
        lVpr = sender.SelectedIndex
        limitesForm()
    End Sub

    ''' <summary>
    ''' Lets the user edit either the CW fields, when cmbCalculo is "flow", or the TSW fields
    ''' otherwise, never both kinds at once. cmbUso picks the sides: "R" and "AC" open the _F field,
    ''' "C" opens the _C field, and "AV" and "AA" open both. Any other cmbUso value leaves all four
    ''' fields disabled.
    ''' </summary>
    Private Sub flowTemp()
        ' Disabling all four first means only the branches below decide their final state, which
        ' overrides what Calor_Frio enabled before calling this routine.
        txtTSW_F.Enabled = False
        txtTSW_C.Enabled = False
        txtCW_F.Enabled = False
        txtCW_C.Enabled = False


        If cmbCalculo.SelectedValue = "flow" Then
            If cmbUso.SelectedValue = "R" Then
                txtCW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "C" Then
                txtCW_C.Enabled = True
            End If
            If cmbUso.SelectedValue = "AC" Then
                txtCW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "AV" Then
                txtCW_F.Enabled = True
                txtCW_C.Enabled = True
            End If
            If cmbUso.SelectedValue = "AA" Then
                txtCW_F.Enabled = True
                txtCW_C.Enabled = True
            End If
        Else
            If cmbUso.SelectedValue = "R" Then
                txtTSW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "C" Then
                txtTSW_C.Enabled = True
            End If
            If cmbUso.SelectedValue = "AC" Then
                txtTSW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "AV" Then
                txtTSW_F.Enabled = True
                txtTSW_C.Enabled = True
            End If
            If cmbUso.SelectedValue = "AA" Then
                txtTSW_F.Enabled = True
                txtTSW_C.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables the seven _C fields unless cmbUso is "R" and the seven _F fields unless it is "C",
    ''' so "AC", "AV" and "AA" get both groups. It then writes default TEW_C and TSW_C texts: 65.0
    ''' and 55.0 for installation "L4", and 45.0 and 40.0 for any other. It ends with flowTemp,
    ''' which narrows the TSW and CW fields by calculation mode.
    ''' </summary>
    Public Sub Calor_Frio()
        txtTEW_F.Enabled = False
        txtTSW_F.Enabled = False
        txtTR_F.Enabled = False
        txtHR_F.Enabled = False
        txtCW_F.Enabled = False
        txtTPR_F.Enabled = False
        txtHRP_F.Enabled = False

        txtTEW_C.Enabled = False
        txtTSW_C.Enabled = False
        txtTR_C.Enabled = False
        txtHR_C.Enabled = False
        txtCW_C.Enabled = False
        txtTPR_C.Enabled = False
        txtHRP_C.Enabled = False


        If cmbUso.SelectedValue <> "R" Then
            txtTEW_C.Enabled = True
            txtTSW_C.Enabled = True
            txtTR_C.Enabled = True
            txtHR_C.Enabled = True
            txtCW_C.Enabled = True
            txtTPR_C.Enabled = True
            txtHRP_C.Enabled = True

        End If
        If cmbUso.SelectedValue <> "C" Then
            txtTEW_F.Enabled = True
            txtTSW_F.Enabled = True
            txtTR_F.Enabled = True
            txtHR_F.Enabled = True
            txtCW_F.Enabled = True
            txtTPR_F.Enabled = True
            txtHRP_F.Enabled = True
        End If

        ' Equals compares exactly despite Option Compare Text, so only the exact code "L4" selects
        ' the higher defaults.
        If cmbInstalacion.SelectedValue.Equals("L4") Then
            txtTEW_C.Text = Format(65, "#0.0")
            txtTSW_C.Text = Format(55, "#0.0")

        Else
            txtTEW_C.Text = Format(45, "#0.0")
            txtTSW_C.Text = Format(40, "#0.0")

        End If

        flowTemp()
    End Sub

    ''' <summary>
    ''' Only adds enablement and never disables anything. While pnPrimario is visible, cmbUso "R"
    ''' opens txtTPR_F and "C" opens txtTPR_C. limitesForm runs whether or not the panel is shown.
    ''' </summary>
    Private Sub aireprimario()
        If pnPrimario.Visible Then
            If cmbUso.SelectedValue = "R" Then
                txtTPR_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "C" Then
                txtTPR_C.Enabled = True
            End If
        End If
        limitesForm()
    End Sub

    Public Sub IniCmbGama()
        ' Any exception while building or loading the list is caught and discarded, as in every
        ' Ini routine in this class, so a failure never reaches the caller.
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("CSL", ""))
            ' An empty default ID is passed here, unlike the other lists, which name a default
            ' code from their own items.
            IniCombo(cmbGAMA, cItems, "")

        Catch ex As Exception

        End Try
    End Sub
    Public Sub InicmbNW()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("0", ""))
            cItems.Add(New controles.comun.cmbItems("1", ""))
            cItems.Add(New controles.comun.cmbItems("2", ""))
            cItems.Add(New controles.comun.cmbItems("3", ""))

            IniCombo(cmbNW, cItems, "0")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' VzuVal takes the NW code as input, so txtVr is reloaded for the current unit after
    ''' limitesForm. For "volt", fijaVolumen just parses the existing text back.
    ''' </summary>
    Private Sub cmbNW_Changed(sender As Object, e As EventArgs) Handles cmbNW.SelectedValueChanged
        limitesForm()
        txtVr.Text = fijaVolumen(CStr(cmbVrVar.SelectedValue))
    End Sub

    ''' <summary>
    ''' The selected code also drives the Calor_Frio defaults and the code ranges built by
    ''' InicmbCNXHIDRAREG.
    ''' </summary>
    Public Sub InicmbInstalacion()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("R1", ""))
            cItems.Add(New controles.comun.cmbItems("R3", ""))
            cItems.Add(New controles.comun.cmbItems("L4", ""))
            IniCombo(cmbInstalacion, cItems, "R3")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles cmbInstalacion changes. The usage list is rebuilt first, then limitesForm runs, and
    ''' txtVr is reloaded because VzuVal also depends on the installation code.
    ''' </summary>
    Private Sub cmbTubos_Changed(sender As Object, e As EventArgs) Handles cmbInstalacion.SelectedValueChanged
        IniCmbUso()
        limitesForm()
        txtVr.Text = fijaVolumen(CStr(cmbVrVar.SelectedValue))
    End Sub

    Public Sub IniCmbAltura()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("2500", ""))
            cItems.Add(New controles.comun.cmbItems("xxxx", ""))

            IniCombo(cmbALTURA, cItems, "2500")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbBocasPosicion()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("P0", ""))
            cItems.Add(New controles.comun.cmbItems("P1", ""))
            cItems.Add(New controles.comun.cmbItems("P2", ""))
            cItems.Add(New controles.comun.cmbItems("P7", "")) 'P7 El frontal no está implementado
            cItems.Add(New controles.comun.cmbItems("P9", ""))

            IniCombo(cmbBOCAPOS, cItems, "P0")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the CNXHIDRAPOS list, preferring W3, and the BOCADIM list for the new position. It
    ''' then shows pnPrimario for every position except "P0". The visibility must be set before
    ''' aireprimario, which reads it.
    ''' </summary>
    Private Sub cmbBoca_Changed(sender As Object, e As EventArgs) Handles cmbBOCAPOS.SelectedValueChanged

        IniCNXHIDRAPOS("W3")
        IniCmbBocasTipo()

        pnPrimario.Visible = Not (cmbBOCAPOS.SelectedValue = "P0")

        ' Position "P0" also resets txtVpr to "0.0".
        If cmbBOCAPOS.SelectedValue = "P0" Then txtVpr.Text = 0.ToString("#0.0")
        aireprimario()

    End Sub

    ''' <summary>
    ''' "P0" gets the single code "0". Any other position gets codes 1 to 3 with 1 as default, so
    ''' the default is always in the list.
    ''' </summary>
    Public Sub IniCmbBocasTipo()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            If cmbBOCAPOS.SelectedValue = "P0" Then
                cItems.Add(New controles.comun.cmbItems("0", ""))            'cPR
            Else
                cItems.Add(New controles.comun.cmbItems("1", ""))            '150CPR
                cItems.Add(New controles.comun.cmbItems("2", ""))            '300CPR
                cItems.Add(New controles.comun.cmbItems("3", ""))            '300LPR
            End If
            IniCombo(cmbBOCADIM, cItems, If(cmbBOCAPOS.SelectedValue = "P0", "0", "1"))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbBocaTipo_Changed(sender As Object, e As EventArgs) Handles cmbBOCADIM.SelectedValueChanged
        limitesForm()
    End Sub

    Public Sub InicmbCARCASACOLOR()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("0", ""))
            cItems.Add(New controles.comun.cmbItems("1", ""))
            cItems.Add(New controles.comun.cmbItems("2", ""))
            cItems.Add(New controles.comun.cmbItems("3", ""))
            cItems.Add(New controles.comun.cmbItems("4", ""))
            IniCombo(cmbCARCASACOLOR, cItems, "0")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub InicmbMONTAJE()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("VR", ""))
            cItems.Add(New controles.comun.cmbItems("H0", ""))
            IniCombo(cmbMONTAJE, cItems, "VR")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Changing the mounting rebuilds the fastening list, whose choices depend on it, before
    ''' SacaPic runs.
    ''' </summary>
    Private Sub cmbMontaje_Changed(sender As Object, e As EventArgs) Handles cmbMONTAJE.SelectedValueChanged

        InicmbSUJECION()
        SacaPic()

    End Sub

    Public Sub InicmbSUJECION()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("0", ""))
            ' Code "1" is offered only when cmbMONTAJE is not "H0"; the default "0" is always
            ' present.
            If Not cmbMONTAJE.SelectedValue.Equals("H0") Then cItems.Add(New controles.comun.cmbItems("1", ""))
            IniCombo(cmbSUJECION, cItems, "0")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbDifZu()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("D1", ""))

            IniCombo(cmbDIFZU, cItems, "D1")

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Lists every two-digit code whose digits each run from 0 to 4, 25 codes in all, with "22" as
    ''' default. IniCmbDifAbColor offers only the five codes with equal digits.
    ''' </summary>
    Public Sub IniCmbDifZuColor()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("00", ""))
            cItems.Add(New controles.comun.cmbItems("01", ""))
            cItems.Add(New controles.comun.cmbItems("02", ""))
            cItems.Add(New controles.comun.cmbItems("03", ""))
            cItems.Add(New controles.comun.cmbItems("04", ""))

            cItems.Add(New controles.comun.cmbItems("10", ""))
            cItems.Add(New controles.comun.cmbItems("11", ""))
            cItems.Add(New controles.comun.cmbItems("12", ""))
            cItems.Add(New controles.comun.cmbItems("13", ""))
            cItems.Add(New controles.comun.cmbItems("14", ""))

            cItems.Add(New controles.comun.cmbItems("20", ""))
            cItems.Add(New controles.comun.cmbItems("21", ""))
            cItems.Add(New controles.comun.cmbItems("22", ""))
            cItems.Add(New controles.comun.cmbItems("23", ""))
            cItems.Add(New controles.comun.cmbItems("24", ""))

            cItems.Add(New controles.comun.cmbItems("30", ""))
            cItems.Add(New controles.comun.cmbItems("31", ""))
            cItems.Add(New controles.comun.cmbItems("32", ""))
            cItems.Add(New controles.comun.cmbItems("33", ""))
            cItems.Add(New controles.comun.cmbItems("34", ""))

            cItems.Add(New controles.comun.cmbItems("40", ""))
            cItems.Add(New controles.comun.cmbItems("41", ""))
            cItems.Add(New controles.comun.cmbItems("42", ""))
            cItems.Add(New controles.comun.cmbItems("43", ""))
            cItems.Add(New controles.comun.cmbItems("44", ""))

            IniCombo(cmbDIFZUCOLOR, cItems, "22")

        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbDifAb()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("R1", ""))

            IniCombo(cmbDIFAB, cItems, "R1")

        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbDifAbColor()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("00", ""))
            cItems.Add(New controles.comun.cmbItems("11", ""))
            cItems.Add(New controles.comun.cmbItems("22", ""))
            cItems.Add(New controles.comun.cmbItems("33", ""))
            cItems.Add(New controles.comun.cmbItems("44", ""))

            IniCombo(cmbDIFABCOLOR, cItems, "22")

        Catch ex As Exception

        End Try
    End Sub


    Public Sub InicmbMARCO()
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("M0", ""))
            cItems.Add(New controles.comun.cmbItems("M1", ""))
            cItems.Add(New controles.comun.cmbItems("M2", ""))

            IniCombo(cmbMARCO, cItems, "M0")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds W1 to W8, leaving out W1 when cmbBOCAPOS is "P1" and W2 when it is "P2". It then
    ''' selects valor if that code is still in the list, otherwise the first remaining code. For
    ''' example, valor "W1" with position "P1" selects W2. The default "W3" is always present, so it
    ''' never falls back.
    ''' </summary>
    Public Sub IniCNXHIDRAPOS(Optional ByVal valor As String = "W3")

        Dim aet As String = valor

        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            If Not cmbBOCAPOS.SelectedValue.Equals("P1") Then cItems.Add(New controles.comun.cmbItems("W1", ""))
            If Not cmbBOCAPOS.SelectedValue.Equals("P2") Then cItems.Add(New controles.comun.cmbItems("W2", ""))
            cItems.Add(New controles.comun.cmbItems("W3", ""))
            cItems.Add(New controles.comun.cmbItems("W4", ""))
            cItems.Add(New controles.comun.cmbItems("W5", ""))
            cItems.Add(New controles.comun.cmbItems("W6", ""))
            cItems.Add(New controles.comun.cmbItems("W7", ""))
            cItems.Add(New controles.comun.cmbItems("W8", ""))

            If cItems.Where(Function(z) z.ID = aet).Count.Equals(0) Then aet = cItems.First.ID

            IniCombo(cmbCNXHIDRAPOS, cItems, aet)

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds three-digit codes ijk, with k always running 1 to 8, after the fixed "000".
    ''' Installation "R1" fixes i at 0 and "R3" fixes j at 0; otherwise i and j each run from 1 to
    ''' 9. So R1 gives 72 codes from "011" to "098", R3 gives 72 codes from "101" to "908", and any
    ''' other installation gives 648 codes from "111" to "998".
    ''' </summary>
    Public Sub InicmbCNXHIDRAREG()
        ' entre 000 y 999
        Try
            Dim cItems As New List(Of controles.comun.cmbItems)
            cItems.Add(New controles.comun.cmbItems("000", ""))

            ' The bounds are typed Object and are converted to Integer when the For loops start.
            Dim iDesde As Object = 1
            Dim iHasta As Object = 9
            Dim iDesdeR3 As Object = 1
            Dim iHastaR3 As Object = 9

            If cmbInstalacion.SelectedValue.ToString.Equals("R1") Then
                iDesde = 0
                iHasta = 0
            End If

            For i As Integer = iDesde To iHasta
                ' The R3 bounds are set inside the outer loop but get the same values on every
                ' pass, so the j range is fixed before the first inner loop runs.
                If cmbInstalacion.SelectedValue.ToString.Equals("R3") Then
                    iDesdeR3 = 0
                    iHastaR3 = 0
                End If

                For j As Integer = iDesdeR3 To iHastaR3

                    For k As Integer = 1 To 8
                        cItems.Add(New controles.comun.cmbItems(String.Format("{0}{1}{2}", i, j, k), ""))
                    Next
                Next

            Next


            ' "000" is the default for every installation, since it is added before the generated
            ' codes.
            IniCombo(cmbCNXHIDRAREG, cItems, "000")

        Catch ex As Exception

        End Try
    End Sub

End Class
