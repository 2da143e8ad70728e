' Drives the KWB model page of the catalogue form: it picks a model, toggles its option panels and
' pictures, loads a saved record, validates the nine input boxes against per-model limits and
' opens the stock viewer. Every text box edit rebuilds that box's cuadro entry in misCuadros and
' then runs the resetCua, revBlo, revCal, revTot and revisa passes in that order. fichaRevisada
' always calls limitesForm first, so limits are registered before LimitesMira checks them. Option
' Compare Text makes every string comparison below case-insensitive, including model names, column
' names, "frmProyecto" and the LAMAS flag.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports belvovia.datos
Imports AutoMapper

Partial Public Class frmKWB
    Inherits controles.frmBase

    ''' <summary>
    ''' Builds a one-field filter from the grid cell the user is on and hands it to FILTRO with a
    ''' short label. The column's MappingName chooses the field. Only TIPO is quoted, because NW and
    ''' RANURAS are compared as numbers. For example, a TIPO cell holding KWB-S gives "TIPO
    ''' ='KWB-S'" and "MOD=KWB-S ".
    ''' </summary>
    Private Sub FiltroSi()
        Dim sqlWhere As String
        Dim lErrores As String
        Try
            ' With no visible rows there is no current row to read, so nothing is filtered.
            If dtDifusores.DefaultView.Count < 1 Then Exit Sub
            sqlWhere = ""
            lErrores = ""
            Dim actCell As DataGridCell = dgSeleccion.CurrentCell
            Dim miColumna As String = dgSeleccion.TableStyles(0).GridColumnStyles(actCell.ColumnNumber).MappingName.ToString
            If miColumna = "TIPO" Then
                sqlWhere = "TIPO ='" & dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("TIPO") & "'"
                lErrores = "MOD=" & dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("TIPO") & " "

            ElseIf miColumna = "NW" Then
                sqlWhere = "NW =" & dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("NW")
                lErrores = "NW=" & dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("NW") & " "

            ElseIf miColumna = "RANURAS" Then
                sqlWhere = "RANURAS =" & dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("RANURAS")
                lErrores = "R=" & dtDifusores.DefaultView.Item(dgSeleccion.CurrentRowIndex).Row("RANURAS") & " "

            End If
            ' Any other column leaves sqlWhere empty, so clicking it does nothing.
            If sqlWhere <> "" Then
                FILTRO(sqlWhere, lErrores)
            End If
        Catch ex As clsError
            ' clsError is rethrown as is, and any other exception is wrapped in the shared
            ' objError so callers only see clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try

    End Sub

    ''' <summary>
    ''' Refills the model list with the three KWB variants and selects the first one.
    ''' </summary>
    Sub IniCmbModelos()
        Try

            Me.cmbModelo.Items.Clear()
            Dim miTipos() As String = {"KWB-D", "KWB-S", "KWB-KL"}
            Me.cmbModelo.Items.AddRange(miTipos)
            ' After Clear the index is -1, so this assignment raises SelectedIndexChanged, which
            ' sets up the picture and panels for KWB-D.
            Me.cmbModelo.SelectedIndex = 0

        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' First clears both option panels and all four option buttons, then shows only the panel that
    ''' belongs to the chosen model. The picture key is the item text plus ".GIF", so a new model
    ''' needs an image with that exact name in KWBImg. KWB-KL shows neither panel.
    ''' </summary>
    Private Sub cmbModelo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbModelo.SelectedIndexChanged
        lblRanuras.Visible = False
        pnRanuras.Visible = False
        btnRA01.Checked = False
        btnRA02.Checked = False
        lblLamas.Visible = False
        pnLamas.Visible = False
        btnVertical.Checked = False
        btnHorizontal.Checked = False
        picKWB.Image = KWBImg.Images(Me.cmbModelo.SelectedItem.ToString & ".GIF")

        Select Case Me.cmbModelo.SelectedItem.ToString
            Case "KWB-D"
                lblRanuras.Visible = True
                pnRanuras.Visible = True
                btnRA01.Checked = False
                btnRA02.Checked = False

            Case "KWB-S"
                lblLamas.Visible = True
                pnLamas.Visible = True
                ' Checking this button raises btnLama_CheckedChanged, so the A and P pictures are
                ' refreshed as well.
                btnVertical.Checked = True

            Case "KWB-KL"

        End Select
    End Sub


    ''' <summary>
    ''' Despite its name, this handler is wired to CheckedChanged. It runs controlAire with the new
    ''' state before revisapic redraws the pictures.
    ''' </summary>
    Private Sub btnImpulsion_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImpulsion.CheckedChanged
        controlAire(btnImpulsion.Checked)
        revisapic()
    End Sub

    Private Sub btnLama_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHorizontal.CheckedChanged, btnVertical.CheckedChanged
        revisapic()
    End Sub



    ''' <summary>
    ''' Sets the A and P pictures from two states. Impulsion with vertical gives Ax and P, impulsion
    ''' without vertical gives A and Px, and no impulsion gives Ax and Px whatever the lamas
    ''' setting.
    ''' </summary>
    Sub revisapic()
        If Me.btnImpulsion.Checked = True Then
            If Me.btnVertical.Checked = True Then
                Me.picA.Image = Me.figLis.Images("Ax.PNG")
                Me.picP.Image = Me.figLis.Images("P.PNG")
            Else
                Me.picA.Image = Me.figLis.Images("A.PNG")
                Me.picP.Image = Me.figLis.Images("Px.PNG")
            End If
        Else
            Me.picA.Image = Me.figLis.Images("Ax.PNG")
            Me.picP.Image = Me.figLis.Images("Px.PNG")
        End If

    End Sub

    ''' <summary>
    ''' Shows the file in the browser control only if it exists on disk. Otherwise it navigates to
    ''' an empty address, which clears whatever was shown before.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            If System.IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")

            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the input boxes before a calculation. Blank boxes become 0. Each nonzero box is
    ''' checked against its registered range in the order Vzu, Apt, Lwa, X, Vmax, AtoK, Xkr, I, Tv,
    ''' and the first failure focuses that box and throws message 5201 with the field label and the
    ''' limit text.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Limits must be registered before LimitesMira can look them up by box name.
            limitesForm()

            ' The Integer 0 becomes the text "0", so the numeric comparisons below see a number.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwa.Text = "" Then txtLwa.Text = 0
            If txtX.Text = "" Then txtX.Text = 0
            If txtVmax.Text = "" Then txtVmax.Text = 0
            If txtAtoK.Text = "" Then txtAtoK.Text = 0
            If txtXkr.Text = "" Then txtXkr.Text = 0
            If txtI.Text = "" Then txtI.Text = 0
            If txtTv.Text = "" Then txtTv.Text = 0

            ' Text is converted to a number for this comparison, so text that is not numeric
            ' throws a cast exception, and the generic handler rethrows it as objError.
            If txtVzu.Text <> 0 Then
                If LimitesMira("txtVzu", txtVzu.Text, 0, 0) = False Then
                    txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbCrLf & vbCrLf & LimTex("txtVzu"))
                End If
            End If
            If txtApt.Text <> 0 Then
                If LimitesMira("txtApt", txtApt.Text, 0, 0) = False Then
                    txtApt.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Δpt" & vbCrLf & vbCrLf & LimTex("txtApt"))
                End If
            End If
            If txtLwa.Text <> 0 Then
                If LimitesMira("txtLwa", txtLwa.Text, 0, 0) = False Then
                    txtLwa.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Lwa" & vbCrLf & vbCrLf & LimTex("txtLwa"))
                End If
            End If
            If txtX.Text <> 0 Then
                If LimitesMira("txtX", txtX.Text, 0, 0) = False Then
                    txtX.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " X" & vbCrLf & vbCrLf & LimTex("txtX"))
                End If
            End If
            If txtVmax.Text <> 0 Then
                If LimitesMira("txtVmax", txtVmax.Text, 0, 0) = False Then
                    txtVmax.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vmax" & vbCrLf & vbCrLf & LimTex("txtVmax"))
                End If
            End If
            If txtAtoK.Text <> 0 Then
                If LimitesMira("txtAtoK", txtAtoK.Text, 0, 0) = False Then
                    txtAtoK.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Δtok" & vbCrLf & vbCrLf & LimTex("txtAtoK"))
                End If
            End If
            If txtXkr.Text <> 0 Then
                If LimitesMira("txtXkr", txtXkr.Text, 0, 0) = False Then
                    txtXkr.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " XKR" & vbCrLf & vbCrLf & LimTex("txtXkr"))
                End If
            End If
            If txtI.Text <> 0 Then
                If LimitesMira("txtI", txtI.Text, 0, 0) = False Then
                    txtI.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " I" & vbCrLf & vbCrLf & LimTex("txtI"))
                End If
            End If
            If txtTv.Text <> 0 Then
                If LimitesMira("txtTv", txtTv.Text, 0, 0) = False Then
                    txtTv.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Tv" & vbCrLf & vbCrLf & LimTex("txtTv"))
                End If
            End If


            ' Even when every box is in range, at least one value must be entered, otherwise
            ' message 5210 is raised with the focus on Vzu.
            If txtVzu.Text = 0 And txtApt.Text = 0 And txtLwa.Text = 0 And txtX.Text = 0 And txtVmax.Text = 0 And txtAtoK.Text = 0 And txtXkr.Text = 0 And txtI.Text = 0 And txtTv.Text = 0 Then
                txtVzu.Focus()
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
    ''' Reads a min/max pair for each field from modelos, where index 0 is the minimum and index 1
    ''' the maximum, and registers it under the text box name with a readable range text. Vzu, Apt
    ''' and Lwa are rounded to whole numbers with CInt, and the rest stay Double. For example,
    ''' VZULim {100, 2000} registers "&gt;=100;&lt;=2000" for txtVzu.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim xvzuMin As Integer
            Dim xvzuMax As Integer
            Dim xAptMin As Integer
            Dim xAptMax As Integer
            Dim xlwaMin As Integer
            Dim xlwaMax As Integer
            Dim xXMin As Double
            Dim xXMax As Double
            Dim xYMin As Double
            Dim xYMax As Double
            Dim xVmaxMin As Double
            Dim xVmaxMax As Double
            Dim xAtoHMin As Double
            Dim xAtoHMax As Double
            Dim xAtoKMin As Double
            Dim xAtoKMax As Double
            Dim xXKRMin As Double
            Dim xXKRMax As Double
            Dim xYhMin As Double
            Dim xYhMax As Double
            Dim xIMin As Double
            Dim xIMax As Double
            Dim xTvMin As Double
            Dim xTvMax As Double

            xvzuMin = CInt(modelos.VZULim(0))
            xvzuMax = CInt(modelos.VZULim(1))
            xAptMin = CInt(modelos.AptLim(0))
            xAptMax = CInt(modelos.AptLim(1))
            xlwaMin = CInt(modelos.LwaLim(0))
            xlwaMax = CInt(modelos.LwaLim(1))

            xXMin = CDbl(modelos.XLim(0))
            xXMax = CDbl(modelos.XLim(1))
            xYMin = CDbl(modelos.YLim(0))
            xYMax = CDbl(modelos.YLim(1))
            xVmaxMin = CDbl(modelos.VmaxLim(0))
            xVmaxMax = CDbl(modelos.VmaxLim(1))
            xAtoHMin = CDbl(modelos.AthLim(0))
            xAtoHMax = CDbl(modelos.AthLim(1))
            xAtoKMin = CDbl(modelos.AtkLim(0))
            xAtoKMax = CDbl(modelos.AtkLim(1))
            xXKRMin = CDbl(modelos.XkrLim(0))
            xXKRMax = CDbl(modelos.XkrLim(1))
            xYhMin = CDbl(modelos.YhLim(0))
            xYhMax = CDbl(modelos.YhLim(1))
            xIMin = CDbl(modelos.ILim(0))
            xIMax = CDbl(modelos.ILim(1))
            xTvMin = CDbl(modelos.TvLim(0))
            xTvMax = CDbl(modelos.TvLim(1))

            LimitesAdd("txtVzu", xvzuMin, xvzuMax, ">=" & xvzuMin & ";<=" & xvzuMax)
            LimitesAdd("txtApt", xAptMin, xAptMax, ">=" & xAptMin & ";<=" & xAptMax)
            LimitesAdd("txtLwa", xlwaMin, xlwaMax, ">=" & xlwaMin & ";<=" & xlwaMax)

            LimitesAdd("txtX", xXMin, xXMax, ">=" & xXMin & ";<=" & xXMax)
            ' txtY, txtAtoH and txtYh get limits registered but no tooltip here, and fichaRevisada
            ' does not check them.
            LimitesAdd("txtY", xYMin, xYMax, ">=" & xYMin & ";<=" & xYMax)
            LimitesAdd("txtVmax", xVmaxMin, xVmaxMax, ">=" & xVmaxMin & ";<=" & xVmaxMax)
            LimitesAdd("txtAtoH", xAtoHMin, xAtoHMax, ">=" & xAtoHMin & ";<=" & xAtoHMax)
            LimitesAdd("txtAtoK", xAtoKMin, xAtoKMax, ">=" & xAtoKMin & ";<=" & xAtoKMax)
            LimitesAdd("txtXkr", xXKRMin, xXKRMax, ">=" & xXKRMin & ";<=" & xXKRMax)
            LimitesAdd("txtYh", xYhMin, xYhMax, ">=" & xYhMin & ";<=" & xYhMax)
            LimitesAdd("txtI", xIMin, xIMax, ">=" & xIMin & ";<=" & xIMax)
            LimitesAdd("txtTv", xTvMin, xTvMax, ">=" & xTvMin & ";<=" & xTvMax)

            ' The tooltips show the same limit text that the error messages append.
            Me.ttForm.SetToolTip(Me.txtVzu, LimTex("txtVzu"))
            Me.ttForm.SetToolTip(Me.txtApt, LimTex("txtApt"))
            Me.ttForm.SetToolTip(Me.txtLwa, LimTex("txtLwa"))
            Me.ttForm.SetToolTip(Me.txtX, LimTex("txtX"))
            Me.ttForm.SetToolTip(Me.txtVmax, LimTex("txtVmax"))
            Me.ttForm.SetToolTip(Me.txtAtoK, LimTex("txtAtoK"))
            Me.ttForm.SetToolTip(Me.txtXkr, LimTex("txtXkr"))
            Me.ttForm.SetToolTip(Me.txtI, LimTex("txtI"))
            Me.ttForm.SetToolTip(Me.txtTv, LimTex("txtTv"))

            ' Refreshes xlimites from sacaLimites once every pair has been added.
            xlimites = sacaLimites()

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Opens the KWB stock list. Outside a project (Proyecto = 0) it reuses an open MDI child
    ''' showing KWB, or else creates one in mode 0. Inside a project it opens a modal viewer in mode
    ''' 9 and disposes it when the viewer closes.
    ''' </summary>
    Public Sub miAlmacen()
        Dim dt As DataTable
        If Proyecto = 0 Then
            ' Reading MdiParent.MdiChildren requires this form to be an MDI child when Proyecto is
            ' 0.
            For Each hijo As Form In Me.MdiParent.MdiChildren

                'Si es hijo de la clase frmAlmacenDif
                If TypeOf hijo Is frmAlmacenDif Then
                    'Si el hijo es el formulario que queremos...
                    Dim x As frmAlmacenDif = hijo
                    If (CType(x, frmAlmacenDif).miProducto = "KWB") Then
                        CType(x, Form).Show()
                        CType(x, Form).Focus()
                        ' Restoring the window state brings back a minimised viewer, and Exit Sub
                        ' stops a second copy from being created.
                        x.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            dt = almacenKWB.getAlmacen
            Dim frmVisor As New frmAlmacenDif(dt, "KWB", 0)
            frmVisor.MdiParent = Me.ParentForm
            frmVisor.Show()
            frmVisor.Focus()
        Else
            dt = almacenKWB.getAlmacen
            Dim frmVisor As New frmAlmacenDif(dt, "KWB", 9)
            frmVisor.ShowDialog()
            frmVisor.Focus()
            frmVisor.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Loads a saved project row into the form, but only when the caller is frmProyecto. Any other
    ''' caller leaves the form untouched.
    ''' </summary>
    Public Sub lanzame(ByVal laLinea As DataRow)
        If llamado.Name = "frmProyecto" Then
            'lanza el dato grabado en la BBDD
            CType(Me.cmbModelo, ComboBox).SelectedItem = CType(laLinea.Item("TIPO").ToString, String)
            miNW = CInt(laLinea.Item("NW").ToString)

            Select Case laLinea.Item("TIPO").ToString
                Case "KWB-D"
                    ' Only KWB-D reads RANURAS. A value other than 1 or 2 leaves both slot buttons
                    ' unchecked.
                    Select Case CInt(laLinea.Item("RANURAS"))
                        Case 1
                            btnRA01.Checked = True
                        Case 2
                            btnRA02.Checked = True
                    End Select

            End Select

            ' Any LAMAS value other than S selects horizontal. Under Option Compare Text a
            ' lowercase s also counts as S.
            If laLinea.Item("LAMAS").ToString = "S" Then
                btnVertical.Checked = True
            Else
                btnHorizontal.Checked = True
            End If

            ' Only enabled boxes are filled. Each assignment raises txt_TextChanged, so the cuadro
            ' entries are rebuilt box by box. For example, a VZU of 1500 is shown as 1,500, using
            ' the current culture's group separator.
            If Me.txtVzu.Enabled = True Then txtVzu.Text = Format(CInt(laLinea.Item("VZU").ToString), "#,##0")
            If Me.txtLwa.Enabled = True Then txtLwa.Text = Format(CInt(laLinea.Item("LWA").ToString), "#0")
            If Me.txtApt.Enabled = True Then txtApt.Text = Format(CInt(laLinea.Item("APT").ToString), "#0")
            If Me.txtX.Enabled = True Then txtX.Text = Format(CDbl(laLinea.Item("X").ToString), "#0.00")
            If Me.txtVmax.Enabled = True Then txtVmax.Text = Format(CDbl(laLinea.Item("VMAX").ToString), "#0.00")
            If Me.txtAtoK.Enabled = True Then txtAtoK.Text = Format(CDbl(laLinea.Item("ATOK").ToString), "#0.0")
            If Me.txtXkr.Enabled = True Then txtXkr.Text = Format(CDbl(laLinea.Item("XKR").ToString), "#0.0")
            If Me.txtI.Enabled = True Then txtI.Text = Format(CDbl(laLinea.Item("I").ToString), "#0.0")
            If Me.txtTv.Enabled = True Then txtTv.Text = Format(CDbl(laLinea.Item("TV").ToString), "#0.00")


            ' revisa and Calcula run only after every box is filled, so they see the whole record.
            revisa()
            Calcula()

        End If
    End Sub
    ''' <summary>
    ''' Runs on every edit of the nine input boxes. The box's entry in misCuadros, keyed by its
    ''' upper-cased Tag, is replaced with a new cuadro whose second mete argument is True only for
    ''' numeric, nonzero text. For example, "2.5" gives True, while "0", "" and "abc" give False.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAtoK.TextChanged, txtI.TextChanged, txtVzu.TextChanged, txtX.TextChanged, txtVmax.TextChanged, txtLwa.TextChanged, txtApt.TextChanged, txtXkr.TextChanged, txtTv.TextChanged
        Dim miCua As cuadro

        ' AndAlso keeps non-numeric text away from the numeric comparison, which would otherwise
        ' throw.
        If IsNumeric(sender.text) AndAlso sender.text <> 0 Then
            miCua = New cuadro
            miCua.mete(sender.Tag.ToString.ToUpper, True, False, False, sender)
            misCuadros(sender.Tag.ToString.ToUpper) = miCua
        Else
            miCua = New cuadro
            miCua.mete(sender.Tag.ToString.ToUpper, False, False, False, sender)
            misCuadros(sender.Tag.ToString.ToUpper) = miCua
        End If
        ' The passes run in a fixed order: resetCua, then revBlo, revCal and revTot for the
        ' sender, and finally revisa.
        Call resetCua()
        Call revBlo(sender)
        Call revCal(sender)
        Call revTot(sender)

        Call revisa()
        ' Returns focus to the edited box after the passes, which may have changed other controls.
        sender.focus
    End Sub
    ''' <summary>
    ''' For each camfor row, splits the "funcion" list on commas into cuadro keys. When every listed
    ''' entry has e set to True, it stores the entry named in "cuadro" again with mete's third
    ''' argument True, keeping its e, c and x values. For example, a row with cuadro TXTX and
    ''' funcion "TXTVZU,TXTAPT" marks TXTX only when both TXTVZU and TXTAPT have e True.
    ''' </summary>
    Sub revBlo(ByVal sender As Object)
        Dim pasaC As Boolean
        Dim xcu As String
        Dim micu As cuadro 'Me guardo el dato a camuflar
        For Each miFila As DataRow In camfor.Rows
            xcu = miFila("cuadro")
            Dim xFunciones() As String
            xFunciones = Split(miFila("funcion"), ",")
            pasaC = True
            For Each xcuadro As String In xFunciones
                ' The names in "funcion" must match the upper-cased Tag keys used in misCuadros.
                If CType(misCuadros(xcuadro), cuadro).e = False Then
                    'Entra en camuflaje
                    pasaC = False
                    Exit For
                End If
            Next
            If pasaC = True Then
                micu = CType(misCuadros(xcu), cuadro)
                ' The changed entry is written back to misCuadros after mete, so the stored entry
                ' carries the new flag.
                micu.mete(xcu, micu.e, True, micu.c, micu.x)
                misCuadros(xcu) = micu
            End If
        Next

    End Sub

End Class
