' Validates and prepares the inputs of a gate (compuerta) calculation form, and opens the related
' stock window. limitesForm asks iModel for the allowed ranges of the selected model and stores
' them on the four input boxes. fichaRevisada calls it first and then checks the boxes against
' those ranges. lanzame fills the form from a project DataRow and then runs Calcula. Option
' Compare Text makes every string comparison here case-insensitive, including model names, the
' caller's form name and the ASG flag.
Option Compare Text

Imports System.Windows.Forms
Imports belvovia.datos
Imports belvovia.datos.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Comunes
Imports System.Data
Imports BELVOVIA.Calculators.SoldeVo.Compuertas

Partial Public Class frmCompuerta
    Inherits belvovia.controles.frmBaseA

    ' Tipos de proyectos:  0 - Directo, 9 - Proyecto, 1 - Selección
    '                      2 - Muestra, 4 - Alternativa
    ' 08/07/13

#Region " Funciones propias del formulario "

    ''' <summary>
    ''' Runs limitesForm first so the limit checks use the ranges of the currently selected model.
    ''' Any failure leaves the method as a clsError, so callers only need to handle that type.
    ''' </summary>
    Private Sub fichaRevisada()

        ' Refrescamos los limites de entrada

        Try
            ' primero, actualizamos los limites de entrada de los datos

            limitesForm(cmbModelo.SelectedValue)

            ' A blank box is set to 0, so the numeric comparisons below can run and an empty field
            ' is treated as "not entered".
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVstirn.Text = "" Then txtVstirn.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0

            ' Only nonzero values are checked against the limits, because zero means the user left
            ' the field out.
            If txtVzu.Text <> 0 Then
                If Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    ' Focus moves to the offending box before the throw, so the user lands on it.
                    ' The message joins text 5201 with the field label and the box's own limit
                    ' description.
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu" & " +" & vbCrLf & vbCrLf + txtVzu.limiteText)
                End If
            End If

            If txtVstirn.Text <> 0 Then
                If Not txtVstirn.LimitesMira(0, 0, False) Then
                    txtVstirn.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs" & " +" & vbCrLf & vbCrLf + txtVstirn.limiteText)
                End If
            End If

            If txtApt.Text <> 0 Then
                If Not txtApt.LimitesMira(0, 0, False) Then
                    txtApt.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Apt" & " " & vbCrLf & vbCrLf + txtApt.limiteText)
                End If
            End If

            If txtLwaST.Text <> 0 Then
                If Not txtLwaST.LimitesMira(0, 0, False) Then
                    txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf + txtLwaST.limiteText)
                End If
            End If

            ' At least one of the four values must be nonzero. For example, Vzu = 0, Vs = 0, Apt =
            ' 0 and Lwa = 0 raises error 5210.
            If txtVzu.Text = 0 And txtVstirn.Text = 0 And txtApt.Text = 0 And txtLwaST.Text = 0 Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

        Catch ex0 As clsError
            ' A clsError is rethrown unchanged. Any other exception is stored in the shared
            ' objError, which is then thrown.
            Throw ex0
        Catch exc As Exception
            objError.Excepcion = exc
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Vs, Apt and Lwa ranges depend only on the model. iModel returns each range as a two-element
    ''' array holding the minimum and the maximum.
    ''' </summary>
    Private Sub limitesForm(ByVal modelo As String)

        Dim vzuMIN As Integer
        Dim vzuMAX As Integer

        Try
            ' Limites para evitar entradas incorrectas

            Dim vsMIN As Double = iModel.VsLim(modelo)(0)
            Dim vsMAX As Double = iModel.VsLim(modelo)(1)
            Dim AptMIN As Integer = iModel.AptLim(modelo)(0)
            Dim AptMAX As Integer = iModel.AptLim(modelo)(1)
            Dim LwaMIN As Integer = iModel.LwaLim(modelo)(0)
            Dim LwaMAX As Integer = iModel.LwaLim(modelo)(1)

            ' The Vzu range also depends on the chosen size. BSK-RPR models use the NW selections,
            ' while the EN models use B and H. Any other model leaves both Vzu limits at 0.
            Select Case modelo
                Case "BSK-RPR", "BSK-RPR-EU"
                    Dim clVzu As Integer() = iModel.VzuLim(modelo, cmbNW.SelectedItem, lstNW.SelectedItem, Nothing, Nothing)
                    vzuMIN = clVzu(0)
                    vzuMAX = clVzu(1)

                Case "BKA-EN", "BSK-EN", "BKP-EN"
                    Dim clVzu As Integer() = iModel.VzuLim(modelo, cmbB.SelectedItem, lstB.SelectedItem, cmbH.SelectedItem, lstH.SelectedItem)
                    vzuMIN = clVzu(0)
                    vzuMAX = clVzu(1)

            End Select

            txtVzu.limiteMinimo = vzuMIN
            txtVzu.limiteMaximo = vzuMAX

            txtVstirn.limiteMinimo = vsMIN
            txtVstirn.limiteMaximo = vsMAX

            txtApt.limiteMinimo = AptMIN
            txtApt.limiteMaximo = AptMAX

            txtLwaST.limiteMinimo = LwaMIN
            txtLwaST.limiteMaximo = LwaMAX

        Catch ex0 As clsError
            Throw ex0
        Catch exc As Exception
            objError.Excepcion = exc
            Throw objError
        End Try
    End Sub

    Public Sub miAlmacen()
        '**************************************************************************************
        '*
        '*  página     : FrmCompuerta
        '*  nombre    : Almacen
        '*  objeto     : Mostrar la ventana de almacén
        '*
        '***************************************************************************************
        If Proyecto = 0 Then

            ' In direct mode an open BK stock window among the MDI children is reused. The first
            ' one found is shown, focused and restored, and the method exits.
            For Each ventana As Windows.Forms.Form In Me.MdiParent.MdiChildren
                If TypeOf ventana Is frmAlmacenBK Then
                    If CType(ventana, frmAlmacenBK).miProducto = "BK" Then
                        With CType(ventana, frmAlmacenBK)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With 'ventana
                        Exit Sub
                    End If
                End If
            Next 'ventana
            ' When no BK stock window is open, a new one is created from the current stock table
            ' and attached to this form's MDI parent.
            Dim LaTabla As DataTable = almacenBK.getAlmacen
            Dim frmAlma As New frmAlmacenBK(LaTabla, "BK", 0)
            frmAlma.MdiParent = Me.ParentForm
            frmAlma.Show() : frmAlma.Focus()

        Else

            ' In project mode the stock window opens as a modal dialog, and Using disposes it once
            ' the dialog closes.
            Dim LaTabla As DataTable = almacenBK.getAlmacen
            Using frmAlmacen As New frmAlmacenBK(LaTabla, "BK", 9)
                frmAlmacen.ShowDialog()
                frmAlmacen.Focus()
            End Using

        End If
    End Sub

    Public Sub lanzame(ByVal dato As DataRow)

        Try
            ' ¿quién me llama?
            If llamado.Name = "frmProyecto" Then

                cmbModelo.SelectedValue = dato("MODELO")
                cmbEjecuta.SelectedValue = dato("EJECUTA")
                cmbActua.SelectedValue = dato("ACTUADOR")
                ' The checkbox is ticked only when the column equals "ASG", compared
                ' case-insensitively.
                btnASG.Checked = If(dato("ASG") = "ASG", True, False)

                Select Case cmbModelo.SelectedValue
                    Case "BKA-EN"

                        ' The size is written as combo text, and the unit list is reset to its
                        ' first entry.
                        cmbB.Text = dato("B")
                        lstB.SelectedIndex = 0

                        cmbH.Text = dato("H")
                        lstH.SelectedIndex = 0

                        cmbL.Text = dato("L")

                    Case "BSK-RPR", "BSK-RPR-EU"

                        cmbNW.Text = dato("D")
                        lstNW.SelectedIndex = 0

                        cmbL.Text = dato("L").ToString.ToString

                    Case "BKP-EN", "BSK-EN"
                        cmbB.Text = dato("B")
                        lstB.SelectedIndex = 0

                        cmbH.Text = dato("H")
                        lstH.SelectedIndex = 0

                End Select

                cmbCalculo.SelectedValue = "Vzu"
                ' The form is switched to Vzu calculation mode, and the flow is shown with group
                ' separators, so in an en-US culture 12345 becomes "12,345".
                txtVzu.Text = String.Format("{0:#,##0}", dato("VZU"))

                Calcula()

            End If
        Catch ex As Exception
            ' Unlike the other methods, errors here are shown to the user and are not propagated.
            msgError(ex.Message)
        End Try
    End Sub

#End Region

End Class
