' When the form loads, it fills its data through llenaCua, loads language texts and tooltips,
' shows the image and help page, places the tagged panels and initialises the button bar. Any
' pending start-up data is then passed to lanzame. Errors of type clsError are shown directly, and
' any other exception is wrapped in objError first. A border is also drawn around pnDimension.
' Option Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text

Imports belvovia.datos
Imports belvovia.controles
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Excepcion
Imports Jet.OleDb
Imports eCargaCalc
Imports belvovia.catalogo.nsCATdlZMD
Imports system_math = System.Math

Partial Public Class frmZMD
    Inherits frmBase

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            llenaCua()

            idiomaForm = New clsIdiomas(superFrm.idioma, Me.Name)
            CargarIdiomas()
            Me.picZMD.Image = Me.ZMDImg.Images("ZMD.GIF")
            Me.Navegar(superFrm.rutaGaleria & "HELP\ZMD.mht")
            iniciaCapas(pnTotal)
            Me.Botonera.VB_Load(False)

            Call Tabulame()
            Call ReseteaCh()

            If miModelo <> "" Then
            End If

            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                ' Delete runs only after lanzame returns; if lanzame throws, it is skipped and the
                ' catch reports the error.
                datosIni.Delete()
            End If

        Catch ex As belvovia.datos.Excepcion.clsError

            Me.msgError(ex)

        Catch ex As Exception

            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            Me.msgError(objError)

        End Try


    End Sub
    Private Sub CargarIdiomas()

        Try

            Me.revisaIdioma(Me, idiomaForm.getListadoDT)
            Me.revisaTT(Me, idiomaForm.getListadoDT)
            ' This runs after revisaIdioma, so the caption picks up miTitulo's translated text.
            Me.Text = miTitulo.Text


        Catch ex As Exception

            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            Me.msgError(objError)

        End Try


    End Sub


    Private Sub iniciaCapas(ByVal pnl As System.Windows.Forms.Control)
        ' Only direct children of pnl are checked, and panels with an empty Tag stay where they
        ' are.
        For Each ctl As System.Windows.Forms.Control In pnl.Controls
            If TypeOf (ctl) Is System.Windows.Forms.Panel AndAlso CType(ctl, System.Windows.Forms.Panel).Tag <> "" Then
                CType(ctl, System.Windows.Forms.Panel).Location = New Point(10, 40)

                ' Every tagged panel is stacked at (10,40); spnImg gets 744x400, all others
                ' 744x91.
                If CType(ctl, System.Windows.Forms.Panel).Name = "spnImg" Then
                    CType(ctl, System.Windows.Forms.Panel).Size = New Size(744, 400)
                Else
                    CType(ctl, System.Windows.Forms.Panel).Size = New Size(744, 91)
                End If
            End If
        Next
    End Sub

    Private Sub pnDimension_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnDimension.Paint
        Using lapiz As New System.Drawing.Pen(System.Drawing.Color.DarkGray, 2)
            ' The 1-pixel inset keeps the 2-pixel stroke inside the panel, so a panel 200 wide
            ' gets edges covering x 0–2 and 198–200.
            e.Graphics.DrawRectangle(lapiz, New Rectangle(1, 1, sender.Width - 2, sender.Height - 2))
        End Using
    End Sub


End Class
