' Initializes and wires up this part of the D601 form. On load it creates the two services in the
' current language, sets the split layout, applies translated texts, stacks the layer panels, sets
' tab order, shows the help page and replays any startup data. The Enter key runs calcula, and
' leaving the three input boxes runs rellenaPR_F. Option Compare Text makes string comparisons
' such as Tag = "" case-insensitive.
Option Compare Text

Imports BELVOVIA.Reports.Catalogo
Imports BELVOVIA.catalogo.clases
Imports BELVOVIA.Calculators
Imports ES = BELVOVIA.Calculators.Extensions.StringExtensions
Imports NM = BELVOVIA.Calculators.Extensions.DoubleExtensions
Imports exDT = BELVOVIA.Calculators.Extensions.DataRowExtensions
Imports STD = BELVOVIA.Calculators.SLDTO
Imports EN = BELVOVIA.Calculators.Enums
Imports SelroLix.D601.Services
Imports SelroLix.disa


Partial Public Class frmD601
    Inherits controles.frmBaseA

#Region "Variables Globales"

#End Region

#Region "Load"


#Region "CargaInicial"
    Private Sub frmD601_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' If both flags are set, "Linear" wins; if neither is set, an empty string is passed.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            Me.Name = "frmD601"

            _iModelDISA601 = New DISA601Service() With {.Idioma = _idioma}
            _iModelD601 = New D601Service() With {.Idioma = _idioma}

            Control.CheckForIllegalCrossThreadCalls = False
            spcGrande.Panel2MinSize = 240
            idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame()
            ReseteaCh()
            Navegar(rutaGaleria & "HELP\D601.mht")
            ' Startup data is handed to lanzame first, and only then is Delete called on it.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ED As datos.Excepcion.clsError
            msgError(ED)
        Catch ex As Exception
            ' Other exceptions are tagged "D601" before display, while clsError is shown as
            ' raised.
            objError.MsgAnexo = "D601"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            'Grupo completo de la dll
            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each ctr As Control In pnl.Controls
            If TypeOf ctr Is Panel Then
                ' Only direct children are checked, and a Nothing Tag also equals "" here, so
                ' those panels are skipped.
                If CType(ctr, Panel).Tag = "" Then Continue For
                CType(ctr, Panel).Location = New Point(4, 22)
                ' All tagged panels share the origin (4,22); spnImg is 552 high and the others are
                ' 290.
                If CType(ctr, Panel).Name = "spnImg" Then
                    CType(ctr, Panel).Size = New Size(980, 552)
                Else
                    CType(ctr, Panel).Size = New Size(980, 290)
                End If
            End If
        Next
    End Sub
#End Region

    Private Sub siFoco(sender As Object, e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            ' The minimum is cleared first so the earlier 240 limit cannot block moving the
            ' splitter to 572.
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub


#End Region

#Region "Eventos"
    Private Sub frm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picSala.Paint, picDibu.Paint, _
                                            spnResultado.Paint, spnInicio.Paint, picD601.Paint, spnVena.Paint
        Using pen As New Pen(Color.DarkGray, 2)
            ' Insetting by 1 and shrinking by 2 keeps the 2-pixel border inside the control.
            e.Graphics.DrawRectangle(pen, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

#End Region

#Region "Públicas"
    Private Sub txtPtoRocio_Leave(sender As Object, e As System.EventArgs) Handles txtTEW_F.Leave, txtTEA_F.Leave, txtHR_F.Leave
        rellenaPR_F()
    End Sub

    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            calcula()
        End If
    End Sub
    Public Sub Tabulame()
        Dim ctrl As String = ""
        ' Each control's TabIndex is its array position plus 1. Empty entries still use up an
        ' index, and errors from names that are not found are swallowed.
        For i As Integer = 0 To kOrdenTabControles.Length - 1
            ctrl = kOrdenTabControles(i)
            Try
                If ctrl = "" Then Continue For
                FormCtrlByName(ctrl).TabIndex = i + 1
            Catch : End Try
        Next
    End Sub
#End Region

End Class
