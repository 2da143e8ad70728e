Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion

''' <summary>
''' The BIM part of the DSXL form: which toolbar buttons a BIM host shows, and the export of one
''' model, as the other linear diffuser forms have them.
''' </summary>
Partial Public Class frmDSXL
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Only "Linear" and "Trimble" show the BIM button and the plenum label, matched without regard
    ''' to case. Any other value, including the default empty string, hides both.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Dim TipoBIMString As String = TipoBIM.ToUpper()

        If TipoBIMString = "Linear".ToUpper() Then
            ' The Linear host also hides the configure, project, stock and document buttons. The
            ' Trimble branch leaves those buttons as they were.
            tsBIM.Visible = True
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
        ElseIf TipoBIMString = "Trimble".ToUpper() Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub

    Private Sub shootDSXL(ByVal l As DataRow)
        Try
            ' The code dialog runs first. If it closes with estado False, no export is attempted.
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim myDif As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DSXLDataPointDTO
            myDif.Type = CStr(l("CODIGO"))
            ' "Z" maps to intake; every other air value maps to outtake.
            myDif.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            ' CInt rounds to whole numbers. A non-numeric cell throws, and the outer handler
            ' catches it.
            myDif.AirFlow = CInt(l("VZU"))
            myDif.PressureLoss = CInt(l("APT"))
            myDif.SoundLevel = CInt(l("LWA"))
            Dim Service As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DSXLBimService With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = myDif
            }
            ' Export needs both geometry lines and limits. Because Or does not short-circuit, both
            ' properties are read.
            If Not Service.HasGEOLines Or Not Service.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            ' Failures while creating, saving or sending the export stay here. Any message
            ' containing "BIM" is reported as a data problem, and anything else as a communication
            ' problem.
            Try
                Dim path = Service.CreateExport(Service.dPoint.Type)
                ServicioGlobal.saveBIMtest(Service.dPoint.Type, path, rutaTemp)
                ServicioGlobal.OutBIM(path, superFrm.withBIMLinear)
            Catch ex As Exception
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' A clsError goes straight to msgError. Any other exception is wrapped in objError,
            ' tagged "Configurador", before it is shown.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
