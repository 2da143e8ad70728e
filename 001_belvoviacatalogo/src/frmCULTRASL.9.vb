Option Compare Text

Imports belvovia.controles

''' <summary>
''' The input limits and the check before a calculation, which the form's code calls and its
''' pieces did not hold; the limits come from the calculator, as in the other water-unit forms.
''' </summary>
Partial Public Class frmCULTRASL
    Inherits frmBaseA

    ''' <summary>
    ''' Copies each limit pair from the calculator into its input box, with index 0 of each array as
    ''' the minimum and index 1 as the maximum.
    ''' </summary>
    Private Sub limitesForm()
        Try
            ' The calculator is created on the first call only and is reused on later calls.
            If _iModel Is Nothing Then _iModel = New SelroLix.CULTRASL.CULTRASLService
            txtTEW_F.limiteMinimo = _iModel.TW1_KLim(0) : txtTEW_F.limiteMaximo = _iModel.TW1_KLim(1)
            txtTSW_F.limiteMinimo = _iModel.TW2_KLim(0) : txtTSW_F.limiteMaximo = _iModel.TW2_KLim(1)
            txtTR_F.limiteMinimo = _iModel.TR_KLim(0) : txtTR_F.limiteMaximo = _iModel.TR_KLim(1)
            txtHR_F.limiteMinimo = _iModel.HR_KLim(0) : txtHR_F.limiteMaximo = _iModel.HR_KLim(1)
            txtCW_F.limiteMinimo = _iModel.VW_KLim(0) : txtCW_F.limiteMaximo = _iModel.VW_KLim(1)
            txtTEW_C.limiteMinimo = _iModel.TW1_HLim(0) : txtTEW_C.limiteMaximo = _iModel.TW1_HLim(1)
            txtTSW_C.limiteMinimo = _iModel.TW2_HLim(0) : txtTSW_C.limiteMaximo = _iModel.TW2_HLim(1)
            txtTR_C.limiteMinimo = _iModel.TR_HLim(0) : txtTR_C.limiteMaximo = _iModel.TR_HLim(1)
            txtHR_C.limiteMinimo = _iModel.HR_HLim(0) : txtHR_C.limiteMaximo = _iModel.HR_HLim(1)
            txtCW_C.limiteMinimo = _iModel.VW_HLim(0) : txtCW_C.limiteMaximo = _iModel.VW_HLim(1)
            txtTPR_F.limiteMinimo = _iModel.TP_KLim(0) : txtTPR_F.limiteMaximo = _iModel.TP_KLim(1)
            txtTPR_C.limiteMinimo = _iModel.TP_HLim(0) : txtTPR_C.limiteMaximo = _iModel.TP_HLim(1)
            txtHRP_F.limiteMinimo = _iModel.HRP_KLim(0) : txtHRP_F.limiteMaximo = _iModel.HRP_KLim(1)
            txtHRP_C.limiteMinimo = _iModel.HRP_HLim(0) : txtHRP_C.limiteMaximo = _iModel.HRP_HLim(1)
        Catch eS As belvovia.datos.Excepcion.clsError
            ' An error that is already a clsError is rethrown unchanged, so it is not wrapped
            ' twice; any other exception is stored in objError, and objError is thrown instead.
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Loads the limits again before every check, so the boxes are always compared against the
    ''' calculator's current values.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' The calculator gives no altitude limit (ICULTRASLService), so the altitude box is not checked.
            For Each c As mCaja In {txtTEW_F, txtTSW_F, txtTR_F, txtHR_F, txtTEW_C, txtTSW_C, txtTR_C, txtHR_C}
                ' Disabled boxes are skipped, and the first enabled box that is out of range gets
                ' the focus and stops the loop.
                If c.Enabled AndAlso Not c.LimitesMira(0, 0, False) Then
                    c.Focus()
                    ' Substring(3) drops the three-letter prefix, so txtTEW_F is shown as TEW_F.
                    ' The message ends with the box's limit text after a blank line, and the catch
                    ' below rethrows it as objError.
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " " & c.Name.Substring(3) & vbCrLf & vbCrLf & c.limiteText)
                End If
            Next
        Catch eS As belvovia.datos.Excepcion.clsError
            Throw eS
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' With Proyecto 0, an open CULTRASL store window is brought forward, or else a new MDI child
    ''' is opened. With a project, a modal store window is opened with 9 and disposed after it
    ''' closes.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            ' The form must be an MDI child here, because MdiParent is read with no check for
            ' Nothing.
            For Each cC As Form In MdiParent.MdiChildren
                If TypeOf cC Is frmAlmacenCSL AndAlso CType(cC, frmAlmacenCSL).miProducto = "CULTRASL" Then
                    cC.Show()
                    cC.Focus()
                    cC.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            Dim miform As New frmAlmacenCSL(Almacen, "CULTRASL", 0)
            miform.MdiParent = Me.ParentForm
            miform.Show()
            miform.Focus()
        Else
            Dim miform2 As New frmAlmacenCSL(Almacen, "CULTRASL", 9)
            miform2.ShowDialog()
            miform2.Focus()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            miform2.Dispose()
        End If
    End Sub

End Class
