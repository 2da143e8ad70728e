' Runs the NBS selection form: on load it creates the calculation service, loads translated
' captions, lays out the stacked panels, sets tab order and resets state, then applies any
' preselected model and initial data once. The combos form a chain: a model change reloads its
' picture and rebuilds the combos that depend on it, and changes in the main combos recompute
' derived values and limits. Enter calls Calcula. Option Compare Text makes the = and <> string
' tests here case-insensitive, but not Equals calls.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Negocio
Imports System.Math
Imports BELVOVIA.Calculators.SLDTO.NBS

Partial Public Class frmNBS
    Inherits belvovia.controles.frmBaseA

#Region " Código generado por el Diseñador de Windows Forms "

#End Region

#Region "Inicio"
    Private Sub frmNBS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Linear wins when both BIM flags are set; with neither, an empty name is passed.
            Me.tsMenuBIMCheck(If(superFrm.withBIMLinear, "Linear", If(superFrm.withBIMTrimble, "Trimble", "")))
            Me.Name = "frmNBS"

            ' The service exists before the combos are set and before lanzame runs, so later
            ' handlers can use it.
            _iModel = New SelroLix.NBS.Services.NBSService With {
                .Idioma = _idioma
            }
            ' This turns off the cross-thread check for every control in the process, not only
            ' this form.
            Control.CheckForIllegalCrossThreadCalls = False
            Me.spcGrande.Panel2MinSize = 240

            ' CargarIdiomas reads this list, so it must be built first.
            idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
            CargarIdiomas()
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame()
            Me.ReseteaCh()
            Navegar(superFrm.rutaGaleria & "HELP\NBS.mht")

            ' modelo is used only once: setting SelectedValue raises both cmbTipo change handlers,
            ' and clearing it keeps a later load from reapplying it.
            If modelo <> "" Then
                Me.cmbTipo.SelectedValue = modelo
                modelo = ""
            End If

            ' The initial data is deleted after lanzame uses it, so it is not run again.
            If Not datosIni Is Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If

        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try

            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' The caption is copied after translation so the window title shows the translated
            ' text.
            Me.Text = Me.miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    Private Sub iniciaCapas(ByVal pnl As Control)
        For Each pan As Control In pnl.Controls
            If TypeOf pan Is Windows.Forms.Panel Then
                ' Only panels with a Tag are stacked at the same spot (4,22). spnImg gets the tall
                ' 552 size and the rest get 290.
                If CType(pan, Windows.Forms.Panel).Tag <> "" Then
                    CType(pan, Windows.Forms.Panel).Location = New System.Drawing.Point(4, 22)
                    If CType(pan, Windows.Forms.Panel).Name = "spnImg" Then
                        CType(pan, Windows.Forms.Panel).Size = New System.Drawing.Size(980, 552)
                    Else
                        CType(pan, Windows.Forms.Panel).Size = New System.Drawing.Size(980, 290)
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The order matters. When spnImg shows, the minimum goes to 0 before the splitter moves to
    ''' 572, so the old minimum does not block it. When it hides, the splitter goes to 314 first and
    ''' the minimum then locks it there: a 1000-wide container gives 686.
    ''' </summary>
    Private Sub siFoco(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spnImg.VisibleChanged
        If spnImg.Visible Then
            Me.spcGrande.Panel2MinSize = 0
            Me.spcGrande.SplitterDistance = 572
        Else
            Me.spcGrande.SplitterDistance = 314
            Me.spcGrande.Panel2MinSize = Me.spcGrande.Width - Me.spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles spnInicio.Paint, picDibu.Paint, picNBS.Paint, spnResultado.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' A 2-pixel pen inset by 1 keeps the whole border inside the control. Width and Height
            ' are read late-bound from sender.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub

    Public Overrides Sub control_Enter(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Keys other than Enter are ignored.
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    Public Sub Tabulame()
        Dim nombreCtr As String = ""

        ' Each control's TabIndex is its position in the list plus one, so the third name gets 3.
        ' Empty names still use up a position.
        For ctrl As Integer = 0 To (kOrdenTabControles.Length - 1)
            nombreCtr = kOrdenTabControles(ctrl)
            Try
                If nombreCtr <> "" Then
                    Me.FormCtrlByName(nombreCtr).TabIndex = ctrl + 1
                End If
            Catch ex As Exception
                'No hago nada, pues habrá controles que no apareceran en Kopcion, con opcion a que sí, lo cual genera una excepcion porque no se encuentran por su nombre, al no estar en el interface
            End Try
        Next
    End Sub

#End Region

#Region " Load"
    Public Sub clear_txtFiltro()
        Try
            ' "#0.0" turns 7 into "7.0". Fields with the _F suffix get one set of defaults and
            ' fields with _C another.
            Me.txtTEW_F.Text = Format(7, "#0.0")
            Me.txtTSW_F.Text = Format(12, "#0.0")
            Me.txtTEA_F.Text = Format(27, "#0.0")
            Me.txtHR_F.Text = Format(47, "#0")
            Me.txtCW_F.Text = Format(500, "#0")
            Me.txtTEW_C.Text = Format(45, "#0.0")
            Me.txtTSW_C.Text = Format(40, "#0.0")
            Me.txtTEA_C.Text = Format(20, "#0.0")
            Me.txtHR_C.Text = Format(50, "#0")
            Me.txtCW_C.Text = Format(600, "#0")
            Me.txtAltitud.Text = Format(0, "#0")
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "NBS"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbModelos()
        Try
            'NBS modelos
            Dim Lista As New List(Of cmbItems)
            Lista.Add(New cmbItems("NBS-100", ""))
            Lista.Add(New cmbItems("NBS-150", ""))
            ' NBS-100 is the default. As in the other IniCmb methods, errors are swallowed here.
            Call frmBaseA.IniCombo(Me.cmbTipo, Lista, "NBS-100")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmbModelo_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTipo.SelectedValueChanged
        Try
            ' The picture resource is looked up by the selected model text. Any error, such as a
            ' missing resource or a null selection, silently skips the rebuild of every combo
            ' after it.
            picNBS.Image = CType(rm.GetObject(Me.cmbTipo.SelectedValue.ToString), System.Drawing.Bitmap)
            IniCmbVelocidad()
            Call IniCmbFiltro()
            Call IniCmbSeparador()
            Call IniCmbMezcla()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbNL()
        Try
            Dim Lista As New List(Of cmbItems)
            Lista.Add(New cmbItems("0", ""))
            Lista.Add(New cmbItems("1", ""))
            Lista.Add(New cmbItems("2", ""))
            Lista.Add(New cmbItems("3", ""))
            ' Lists 0 to 3 and starts at 0.
            Call frmBaseA.IniCombo(Me.cmbModelo, Lista, "0")
        Catch ex As Exception

        End Try
    End Sub


    Public Sub IniCmbBateria()
        Try
            Dim Lista As New List(Of cmbItems)
            Lista.Add(New cmbItems("R2", ""))
            Lista.Add(New cmbItems("R4", ""))
            Lista.Add(New cmbItems("L4", ""))
            Call frmBaseA.IniCombo(Me.cmbInstalacion, Lista, "R2")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbTubos_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInstalacion.SelectedValueChanged
        ' cmbInstalacion also raises cmbPS_Changed, so one change rebuilds the uses and also
        ' recomputes values.
        IniCmbUso()
    End Sub

    Public Sub IniCmbFiltro()
        Try
            Dim Lista As New List(Of cmbItems)
            Lista.Add(New cmbItems("C5", ""))
            ' C6 is offered only for NBS-150. Equals compares exactly, without the
            ' case-insensitive rule.
            If Me.cmbTipo.SelectedValue.Equals("NBS-150") Then
                Lista.Add(New cmbItems("C6", ""))
            End If
            Call frmBaseA.IniCombo(Me.cmbFiltros, Lista, "C5")
        Catch ex As Exception

        End Try
    End Sub


    Private Sub cmbPS_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbVelocidad.SelectedValueChanged, cmbEntra.SelectedValueChanged, cmbTipo.SelectedValueChanged, cmbInstalacion.SelectedValueChanged, cmbFiltros.SelectedValueChanged, cmbModelo.SelectedValueChanged
        ' Medios runs before limitesForm on each change of the six combos, cmbTipo included.
        Medios()
        limitesForm()
    End Sub

    Public Sub IniCmbPosConexW()
        Try
            Dim Lista As New List(Of cmbItems)
            Lista.Add(New cmbItems("W1", ""))
            Lista.Add(New cmbItems("W2", ""))
            Call frmBaseA.IniCombo(Me.cmbPosCnxW, Lista, "W1")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Without a Try block, errors here reach the caller.
    ''' </summary>
    Public Sub IniCmbMarcoBoca()
        Dim Lista As New List(Of cmbItems)
        Lista.Add(New cmbItems("F0", ""))
        Lista.Add(New cmbItems("FZ", ""))
        Lista.Add(New cmbItems("FA", ""))
        Lista.Add(New cmbItems("FB", ""))
        Call frmBaseA.IniCombo(Me.cmbMarcoBoca, Lista, "F0")
    End Sub
    Private Sub cmbMarcoBoca_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMarcoBoca.SelectedIndexChanged
        ' A frame change rebuilds only the mixing list.
        IniCmbMezcla()
    End Sub

    Public Sub InicmbExtraccionFiltro()
        Dim Lista As New List(Of cmbItems)
        Lista.Add(New cmbItems("1", ""))
        Lista.Add(New cmbItems("2", ""))
        Lista.Add(New cmbItems("3", ""))
        Lista.Add(New cmbItems("4", ""))
        ' The default is "2", not the first item.
        Call frmBaseA.IniCombo(Me.cmbExtraccionFiltro, Lista, "2")
    End Sub

#End Region

End Class
