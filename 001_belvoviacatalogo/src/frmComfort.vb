' Draws an interactive thermal-comfort chart with air temperature across (12 px per degree, 0 to
' 50) and relative-humidity curves going down. Each grid cell is coloured by a predicted mean vote
' that calcu computes from the current clothing, activity, radiant temperature and air speed. Load
' builds dtMasas from a saturation formula and then dtPuntos, which gives the pixel y of each
' humidity step at each 5-degree temperature. pic_Paint, colorPunto and the click handler all read
' dtPuntos to convert between pixels and humidity. Every comfort input writes into the shared
' miCon object and calls calcula, which runs miCon.Berechnen and repaints the PMV bar and the
' chart. A second group of text boxes turns its inputs into percentages through fixed formulas on
' every TextChanged, and the matching Leave handlers enforce ranges and undo bad entries.
Option Compare Text

Imports belvovia.datos.Aplicacion

''' <summary>
''' The comfort inputs live in miCon. The clicked chart point lives in tempAct, humAct, ppva and
''' mPun. reseteach puts both groups back to their defaults together.
''' </summary>
Public Class frmComfort
    Inherits controles.frmBaseA

#Region "Class Variables"

    ''' <summary>
    ''' Language table for this form, created in Load from the global language and Me.Name. Every
    ''' caption lookup (CargarIdiomas, the IniCmb methods, picFondo_Paint, grafico_Paint) reads
    ''' getListadoDT from it, so it must be assigned before any of them runs.
    ''' </summary>
    Protected idiomaForm As Grupos.clsIdiomas
#End Region

#Region "Constructores"

    ''' <summary>
    ''' Chains to the parameterless constructor, so it builds the same designer controls.
    ''' </summary>
    Public Sub New(ByVal formu As Form, Optional ByVal TA As Double = 21.6)
        Me.New()
    End Sub

    Public Sub New()

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub


#End Region

    ''' <summary>
    ''' Order matters here. idiomaForm must exist before the captions and combo texts are read.
    ''' creaMasas must run before creaPuntos, which reads dtMasas. Both tables must be filled before
    ''' any chart paint, because pic_Paint and colorPunto read dtPuntos.
    ''' </summary>
    Private Sub frmPsycro_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        idiomaForm = New datos.Aplicacion.Grupos.clsIdiomas(controles.superFrm.idioma, Me.Name)
        CargarIdiomas()
        creaMasas()
        creaPuntos()
        Me.CargaAyuda("Comfort.mht")

        ' pic's paint handler is attached in code once dtPuntos is ready, and clicks on pic drive
        ' Y_MouseMove to move the marker.
        AddHandler pic.Paint, AddressOf pic_Paint
        AddHandler pic.MouseClick, AddressOf Y_MouseMove

        ' The combos are filled before reseteach selects indices 0, 4 and 3 in them. Selecting an
        ' index beyond Items.Count would throw ArgumentOutOfRangeException.
        IniCmbTipoSUP()
        IniCmbRopa()
        IniCmbAct()
        reseteach()

    End Sub

    ''' <summary>
    ''' Translates the form's controls and tooltips from the language table. Any failure is reported
    ''' through objError with the tag "Configurador" rather than stopping the load.
    ''' </summary>
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            ' Copies the already-translated miTitulo caption into the window title so both show
            ' the same language.
            Me.Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a 1 px dark-gray frame just inside each listed panel. DrawRectangle covers width+1
    ''' pixels, hence the -1. picBarra is also handled by grafico_Paint, so it gets both this frame
    ''' and the PMV bar.
    ''' </summary>
    Private Sub pnUno_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnPMV.Paint, pnRl.Paint, pnMs.Paint, picBarra.Paint
        Using borde As New Pen(Color.DarkGray, 1)
            e.Graphics.DrawRectangle(borde, New Rectangle(0, 0, sender.Width - 1, sender.Height - 1))
        End Using
    End Sub

    ''' <summary>
    ''' Same 1 px frame as pnUno_Paint, for the second group of panels.
    ''' </summary>
    Private Sub pnTres_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnTLA.Paint, pnATR.Paint, pnDPC.Paint, pnSCF.Paint
        Using borde As New Pen(Color.DarkGray, 1)
            e.Graphics.DrawRectangle(borde, New Rectangle(0, 0, sender.Width - 1, sender.Height - 1))
        End Using
    End Sub

    ''' <summary>
    ''' Key filter for a numeric box. Backspace, Enter and the digits pass. Character codes 44 and
    ''' 45 pass only while the text has no comma yet, so with "12,5" a second comma is rejected.
    ''' Every other key is swallowed by setting Handled.
    ''' </summary>
    Private Sub txtRI_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim keyAscii As Integer = Asc(e.KeyChar)
        Select Case keyAscii
            Case 8 ' [BackSpace]
            Case 13 'Introduce
            Case 44 To 45 ' [,]
                If InStr(sender.Text, ",") <> 0 Then
                    keyAscii = 0
                End If
            Case 48 To 57 ' [0..9]
            Case Else ' cualquier otra tecla
                keyAscii = 0
        End Select
        If keyAscii = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    ''' <summary>
    ''' Restores every input and the chart marker to the default state, then recomputes and
    ''' repaints.
    ''' </summary>
    Public Sub reseteach()
        ' Fichacero rewrites the text boxes first, and each write raises its TextChanged handler,
        ' so the derived percentage boxes are refreshed too.
        Fichacero()
        ' When the index actually changes, cmbTipoSUP_SelectedIndexChanged runs and sets txtPR to
        ' 23, replacing the 15 written by Fichacero.
        cmbTipoSUP.SelectedIndex = 0
        ' Index 3 maps to CLO 0.5 in cmbBekleidung_SelectedIndexChanged, and index 4 in
        ' cmbTatigkeit maps to MET 1.6; both handlers call calcula when the index changes.
        cmbBekleidung.SelectedIndex = 3
        ' Setting a TrackBar Value in code does not raise Scroll, so each label and miCon value is
        ' written by hand to match: 5/10 = 0.5 CLO, 93/58 rounds to 1.6 MET, 270/10 = 27 and
        ' 20/100 = 0.2.
        trbCLO.Value = 5
        lblCLO.Text = 0.5
        cmbTatigkeit.SelectedIndex = 4
        trbMET.Value = 93
        lblMET.Text = 1.6

        ' The clicked-point state (temperature, marker pixel, vapour pressure) is reset together
        ' with miCon.TA, so picFondo's text and the calculation agree.
        tempAct = 21.6
        miCon.TA = 21.6
        mPun = New Point(255, 351)
        ppva = 1280

        trbTR.Value = 270
        miCon.TR = 27
        lblTR.Text = 27
        trbVel.Value = 20
        miCon.VEL = 0.2
        lblVel.Text = 0.2

        humAct = 50
        miCon.RH = 50
        ' CheckedChanged fires only if these buttons were not already checked, which switches the
        ' panels back to slider mode.
        btnCLO1.Checked = True
        btnMET1.Checked = True
        ' One final calculation with all defaults in place, then picFondo is repainted so its
        ' temperature, PPVA and humidity text show the reset values.
        calcula()
        picFondo.Refresh()
    End Sub
#Region "Variables"
    ''' <summary>
    ''' Shared comfort model. Every handler writes its input property (TA, TR, VEL, RH, CLO, MET)
    ''' here before calcula. grafico_Paint reads its PMV, PPD and TN results back.
    ''' </summary>
    Private miCon As New ZenlaTo.clsConfor

#End Region

#Region "Handles"

    ''' <summary>
    ''' Handles both radio buttons, so one switch runs it twice: once for the button being unchecked
    ''' and once for the one being checked. Each run shows the matching panel and recalculates.
    ''' </summary>
    Private Sub btnCLO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLO1.CheckedChanged, btnCLO2.CheckedChanged
        If btnCLO1.Checked Then
            pnCLO1.Visible = True
            pnCLO2.Visible = False
            trbCLO.Value = 5
            lblCLO.Text = 0.5
        Else
            pnCLO2.Visible = True
            pnCLO1.Visible = False
            cmbBekleidung.SelectedIndex = 3
        End If
        ' Both modes restart at CLO 0.5, matching slider value 5 and combo index 3, so switching
        ' modes never carries over an old clothing value.
        miCon.CLO = 0.5
        calcula()
    End Sub

    ''' <summary>
    ''' Same pattern as btnCLO_CheckedChanged. Both modes restart at MET 1.6, matching slider value
    ''' 93 and combo index 4.
    ''' </summary>
    Private Sub btnMET_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMET2.CheckedChanged, btnMET1.CheckedChanged
        If btnMET1.Checked Then
            pnMET1.Visible = True
            pnMET2.Visible = False
            trbMET.Value = 93
            lblMET.Text = 1.6
        Else
            pnMET2.Visible = True
            pnMET1.Visible = False
            cmbTatigkeit.SelectedIndex = 4
        End If
        miCon.MET = 1.6
        calcula()
    End Sub

    ''' <summary>
    ''' Maps the activity index to a fixed MET value. Any other index, such as -1 after the list is
    ''' cleared, leaves MET as it was, but calcula still runs.
    ''' </summary>
    Private Sub cmbTatigkeit_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTatigkeit.SelectedIndexChanged
        Select Case cmbTatigkeit.SelectedIndex
            Case 0
                miCon.MET = 0.8
            Case 1
                miCon.MET = 1.0
            Case 2
                miCon.MET = 1.2
            Case 3
                miCon.MET = 1.2
            Case 4
                miCon.MET = 1.6
            Case 5
                miCon.MET = 2.0
            Case 6
                miCon.MET = 2.8
            Case 7
                miCon.MET = 1.1207
        End Select

        calcula()
    End Sub

    ''' <summary>
    ''' The slider works in tenths, so value 270 gives a radiant temperature of 27.0. The label and
    ''' miCon get the same rounded value.
    ''' </summary>
    Private Sub trbTR_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbTR.Scroll
        lblTR.Text = Math.Round(trbTR.Value / 10, 1)
        miCon.TR = Math.Round(trbTR.Value / 10, 1)
        calcula()
    End Sub

    ''' <summary>
    ''' The slider works in hundredths, so value 20 gives an air speed of 0.2. colorPunto later
    ''' parses lblVel.Text, so the label must stay in step with miCon.VEL.
    ''' </summary>
    Private Sub trbVEL_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbVel.Scroll
        lblVel.Text = Math.Round(trbVel.Value / 100, 2)
        miCon.VEL = Math.Round(trbVel.Value / 100, 2)
        calcula()
    End Sub

    ''' <summary>
    ''' The slider works in tenths of CLO, so value 5 gives 0.5.
    ''' </summary>
    Private Sub trbclo_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbCLO.Scroll
        lblCLO.Text = Math.Round(trbCLO.Value / 10, 1)
        miCon.CLO = Math.Round(trbCLO.Value / 10, 1)
        calcula()
    End Sub

    ''' <summary>
    ''' The slider value is divided by 58 and rounded to one decimal, so the default 93 gives 1.603,
    ''' rounded to 1.6 MET.
    ''' </summary>
    Private Sub trbMET_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbMET.Scroll
        lblMET.Text = Math.Round(trbMET.Value / 58, 1)
        miCon.MET = Math.Round(trbMET.Value / 58, 1)
        calcula()
    End Sub

#End Region

    ''' <summary>
    ''' Runs the shared model and then repaints. Berechnen must finish first because grafico_Paint
    ''' reads miCon.PMV, PPD and TN while painting.
    ''' </summary>
    Private Sub calcula()


        miCon.Berechnen()
        ' A non-empty Mensaje from the model is shown in a modal box before repainting. Since
        ' every slider move calls this, a message can appear on each scroll step.
        If miCon.Mensaje <> "" Then
            MsgBox(miCon.Mensaje)
        End If
        ' Refresh repaints at once. picBarra redraws the PMV marker, and pic redraws the whole
        ' coloured grid, which calls calcu once per cell.
        picBarra.Refresh()
        pic.Refresh()

    End Sub


#Region "Variables"
    ''' <summary>
    ''' dtMasas holds one row per 5 degrees (0 to 50) with masa values for humidity steps 100% to
    ''' 0%. dtPuntos holds the same grid converted to pixel y on the chart.
    ''' </summary>
    Protected dtMasas As DataTable
    Protected dtPuntos As DataTable
    Const ppa = 101325
    ''' <summary>
    ''' Constant that masa subtracts the saturation term from.
    ''' </summary>
    Const ppmmhg As Double = 760
    ''' <summary>
    ''' tempAct and humAct hold the last clicked chart point in degrees and percent. picFondo_Paint
    ''' displays them and Y_MouseMove pushes them into miCon.
    ''' </summary>
    Dim tempAct As Double
    Dim humAct As Double
    ''' <summary>
    ''' ppva is the vapour pressure shown by picFondo. mPun is the top-left corner of the 6×6
    ''' marker, set 3 px up and left of the click so the circle is centred on it.
    ''' </summary>
    Dim ppva As Integer = 1280
    Dim mPun As Point = New Point(255, 351)
#End Region

    ''' <summary>
    ''' Builds 11 rows for temperatures 0, 5, …, 50. The loop stops once temp passes 50. Each row
    ''' has 11 columns for the humidity steps 100% down to 0%.
    ''' </summary>
    Sub creaMasas() 'Usar para contabilizar el sistema de masas usando las temperaturas. 100 top temp nueva 0 Hum_bulb = punto100s
        dtMasas = New DataTable 'Creo la tabla
        dtMasas.TableName = "Puntos"
        dtMasas.Columns.Add("Temperatura", GetType(Integer))
        dtMasas.Columns.Add("Masa100", GetType(Double))
        dtMasas.Columns.Add("Masa90", GetType(Double))
        dtMasas.Columns.Add("Masa80", GetType(Double))
        dtMasas.Columns.Add("Masa70", GetType(Double))
        dtMasas.Columns.Add("Masa60", GetType(Double))
        dtMasas.Columns.Add("Masa50", GetType(Double))
        dtMasas.Columns.Add("Masa40", GetType(Double))
        dtMasas.Columns.Add("Masa30", GetType(Double))
        dtMasas.Columns.Add("Masa20", GetType(Double))
        dtMasas.Columns.Add("Masa10", GetType(Double))
        dtMasas.Columns.Add("Masa0", GetType(Double))

        dtMasas.AcceptChanges()

        Dim temp As Integer = 0
        Do
            Dim fila As DataRow = dtMasas.NewRow
            fila("Temperatura") = temp
            fila("Masa100") = masa(temp, 1.0)
            fila("Masa90") = masa(temp, 0.9)
            fila("Masa80") = masa(temp, 0.8)
            fila("Masa70") = masa(temp, 0.7)
            fila("Masa60") = masa(temp, 0.6)
            fila("Masa50") = masa(temp, 0.5)
            fila("Masa40") = masa(temp, 0.4)
            fila("Masa30") = masa(temp, 0.3)
            fila("Masa20") = masa(temp, 0.2)
            fila("Masa10") = masa(temp, 0.1)
            fila("Masa0") = masa(temp, 0.0)

            dtMasas.Rows.Add(fila)

            temp += 5
        Loop Until temp > 50
    End Sub

    ''' <summary>
    ''' Converts the temperature to a reduced temperature, evaluates a polynomial in one minus that
    ''' value, and exponentiates it to get a saturation term, varPrecalc2.
    ''' </summary>
    Function masa(ByVal temperaC As Integer, ByVal porc As Double) As Double
        Dim temperaR As Double = (temperaC + 273.15) / 647.3 '647.3 temperatura critica
        Dim preCalcu As Double = 1 - temperaR
        Dim varBase As Double = (-7.76451 * preCalcu) + (1.45838 * (preCalcu ^ 1.5)) - (2.7758 * (preCalcu ^ 3)) - (1.23303 * (preCalcu ^ 6))
        Dim varPrecalc1 As Double = (1 / (1 - preCalcu)) * varBase
        Dim varPrecalc2 As Double = 221.2 * Math.Exp(varPrecalc1) * 750.1

        ' The result is linear in porc, so Masa50 is exactly half of Masa100 at the same
        ' temperature, and Masa0 is always 0.
        masa = (varPrecalc2 / (ppmmhg - varPrecalc2)) * 0.6206896551724138 * porc
    End Function

    ''' <summary>
    ''' Turns each masa into a chart y (0 at the top, 400 at the bottom) by scaling it against the
    ''' 50-degree value of the same column.
    ''' </summary>
    Sub creaPuntos()

        dtPuntos = New DataTable 'Creo la tabla
        dtPuntos.TableName = "Puntos"
        dtPuntos.Columns.Add("Temperatura", GetType(Integer))
        dtPuntos.Columns.Add("Punto100", GetType(Double))
        dtPuntos.Columns.Add("Punto90", GetType(Double))
        dtPuntos.Columns.Add("Punto80", GetType(Double))
        dtPuntos.Columns.Add("Punto70", GetType(Double))
        dtPuntos.Columns.Add("Punto60", GetType(Double))
        dtPuntos.Columns.Add("Punto50", GetType(Double))
        dtPuntos.Columns.Add("Punto40", GetType(Double))
        dtPuntos.Columns.Add("Punto30", GetType(Double))
        dtPuntos.Columns.Add("Punto20", GetType(Double))
        dtPuntos.Columns.Add("Punto10", GetType(Double))
        dtPuntos.Columns.Add("Punto0", GetType(Double))
        dtPuntos.AcceptChanges()

        ' Only the 50-degree row is used as the reference. Because masa is linear in porc,
        ' Masa/masMasa equals the same ratio r(t) in every column of a row. So each curve sits at
        ' y = 400·(1 − porc·r(t)).
        Dim preMasas() As DataRow = dtMasas.Select("Temperatura = 50") 'Saco la fila de 50 grados


        For Each lin As DataRow In dtMasas.Rows
            Dim fila As DataRow = dtPuntos.NewRow
            fila("Temperatura") = lin("Temperatura")
            fila("Punto100") = punto(lin("Masa100"), preMasas(0)("Masa100"), 100 / 100)
            fila("Punto90") = punto(lin("Masa90"), preMasas(0)("Masa90"), 90 / 100)
            fila("Punto80") = punto(lin("Masa80"), preMasas(0)("Masa80"), 80 / 100)
            fila("Punto70") = punto(lin("Masa70"), preMasas(0)("Masa70"), 70 / 100)
            fila("Punto60") = punto(lin("Masa60"), preMasas(0)("Masa60"), 60 / 100)
            fila("Punto50") = punto(lin("Masa50"), preMasas(0)("Masa50"), 50 / 100)
            fila("Punto40") = punto(lin("Masa40"), preMasas(0)("Masa40"), 40 / 100)
            fila("Punto30") = punto(lin("Masa30"), preMasas(0)("Masa30"), 30 / 100)
            fila("Punto20") = punto(lin("Masa20"), preMasas(0)("Masa20"), 20 / 100)
            fila("Punto10") = punto(lin("Masa10"), preMasas(0)("Masa10"), 10 / 100)
            fila("Punto0") = punto(lin("Masa0"), preMasas(0)("Masa0"), 0 / 100)
            dtPuntos.Rows.Add(fila)
        Next
    End Sub

    ''' <summary>
    ''' Maps a masa to a pixel y. At 50 degrees the ratio is 1, so Punto100 = 0, Punto50 = 200 and
    ''' Punto0 = 400.
    ''' </summary>
    Function punto(ByVal Masa As Double, ByVal masMasa As Double, ByVal porc As Double) As Double
        ' The Masa0 column is all zeros, so dividing by its 50-degree value would be 0/0. With
        ' porc 0 the expression reduces to 400, so the 0% curve is the bottom edge.
        If porc = 0 Then
            punto = porc * ((400 * Masa) * -1) + 400 '' me salto la división entre cero 
        Else
            punto = porc * ((400 * Masa / masMasa) * -1) + 400
        End If
    End Function

    ''' <summary>
    ''' Paints the coloured PMV grid, masks the area above the 100% curve, draws the humidity curves
    ''' with labels and the marker, then frames the control.
    ''' </summary>
    Private Sub pic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim g As System.Drawing.Graphics = e.Graphics

        Dim penFondo As Pen = New Pen(Color.White, 1)
        Dim penLinea As Pen = New Pen(Color.Black, 1)
        Dim penT32c As Pen = New Pen(Color.Green, 1)
        Dim penT40c As Pen = New Pen(Color.Blue, 1)
        Dim fntCurva As New Font("Arial", 6, FontStyle.Bold)

        ' pun100 has 13 slots. Slot 0 is the top-left corner, slots 1 to 11 follow the 100% curve
        ' for the 11 temperature rows, slot 11 is then set to the top-right corner, and slot 12
        ' keeps its default (0,0), closing the shape.
        Dim pun100(12) As Point
        Dim pun90(10) As Point
        Dim pun80(10) As Point
        Dim pun70(10) As Point
        Dim pun60(10) As Point
        Dim pun50(10) As Point
        Dim pun40(10) As Point
        Dim pun30(10) As Point
        Dim pun20(10) As Point
        Dim pun10(10) As Point
        Dim pun0(10) As Point
        Dim cont As Integer = 0
        pun100(0) = New Point(0, 0)
        For Each lin As DataRow In dtPuntos.Rows
            ' x is temperature × 12, so 50 degrees lands at 600. y comes straight from dtPuntos.
            pun100(cont + 1) = New Point(lin("Temperatura") * 12, lin("Punto100"))

            ' Each smaller array takes the column one step higher: pun90 holds Punto100, pun80
            ' holds Punto90, and so on down to pun0 holding Punto10.
            pun90(cont) = New Point(lin("Temperatura") * 12, lin("Punto100"))
            pun80(cont) = New Point(lin("Temperatura") * 12, lin("Punto90"))
            pun70(cont) = New Point(lin("Temperatura") * 12, lin("Punto80"))
            pun60(cont) = New Point(lin("Temperatura") * 12, lin("Punto70"))
            pun50(cont) = New Point(lin("Temperatura") * 12, lin("Punto60"))
            pun40(cont) = New Point(lin("Temperatura") * 12, lin("Punto50"))
            pun30(cont) = New Point(lin("Temperatura") * 12, lin("Punto40"))
            pun20(cont) = New Point(lin("Temperatura") * 12, lin("Punto30"))
            pun10(cont) = New Point(lin("Temperatura") * 12, lin("Punto20"))
            pun0(cont) = New Point(lin("Temperatura") * 12, lin("Punto10"))
            cont += 1

        Next
        ' At 50 degrees Punto100 is already y = 0, so this corner replaces a point at the same
        ' spot and the polygon's top runs along y = 0.
        pun100(11) = New Point(600, 0)

        ' Covers a 51 × 34 lattice (x 0 to 600, y 0 to 396), so 1734 cells each call colorPunto,
        ' which runs lahumedad and calcu. Each 12 px square is centred on its lattice point.
        For x As Integer = 0 To 600 Step 12
            For y As Integer = 0 To 400 Step 12
                Using brCelda As SolidBrush = colorPunto(x, y)
                    g.FillRectangle(brCelda, x - 6, y - 6, 12, 12)
                End Using
            Next
        Next
        ' The closed polygon bounds the area between the 100% curve and the top edge, which is
        ' filled white below to hide the cells there.
        Dim path As New System.Drawing.Drawing2D.GraphicsPath
        path.AddPolygon(pun100)
        path.CloseFigure()

        ' Swaps the control's clip region for a new, unbounded Region and disposes the previous
        ' one after the swap.
        Dim rs As New Region
        Dim rsAnterior As Region = sender.Region
        sender.Region = rs
        If rsAnterior IsNot Nothing Then rsAnterior.Dispose()

        ' The mask is drawn after the grid so it covers any cells above the 100% curve.
        e.Graphics.FillPath(Brushes.White, path)
        g.DrawCurve(penLinea, pun90)
        ' Each label is anchored to the last point of its array (the 50-degree end), shifted 20 px
        ' left and 30 to 41 px down.
        g.DrawString("90%", fntCurva, Brushes.White, New Point(pun90(10).X - 20, pun90(10).Y + 41))
        g.DrawCurve(penFondo, pun80)
        g.DrawString("80%", fntCurva, Brushes.White, New Point(pun80(10).X - 20, pun80(10).Y + 40))
        g.DrawCurve(penFondo, pun70)
        g.DrawString("70%", fntCurva, Brushes.White, New Point(pun70(10).X - 20, pun70(10).Y + 40))
        g.DrawCurve(penFondo, pun60)
        g.DrawString("60%", fntCurva, Brushes.White, New Point(pun60(10).X - 20, pun60(10).Y + 35))
        g.DrawCurve(penFondo, pun50)
        g.DrawString("50%", fntCurva, Brushes.White, New Point(pun50(10).X - 20, pun50(10).Y + 30))
        g.DrawCurve(penFondo, pun40)
        g.DrawString("40%", fntCurva, Brushes.White, New Point(pun40(10).X - 20, pun40(10).Y + 30))
        g.DrawCurve(penFondo, pun30)
        g.DrawString("30%", fntCurva, Brushes.White, New Point(pun30(10).X - 20, pun30(10).Y + 30))
        g.DrawCurve(penFondo, pun20)
        g.DrawString("20%", fntCurva, Brushes.White, New Point(pun20(10).X - 20, pun20(10).Y + 30))
        g.DrawCurve(penFondo, pun10)
        g.DrawString("10%", fntCurva, Brushes.White, New Point(pun10(10).X - 20, pun10(10).Y + 30))
        g.DrawCurve(penFondo, pun0)
        g.DrawString("0%", fntCurva, Brushes.White, New Point(pun0(10).X - 20, pun0(10).Y + 30))

        ' For t = 1 to 9 this draws a line from the curve point at 5t degrees down to x = 60t on
        ' the bottom edge, giving vertical guides at 5, 10, …, 45 degrees.
        For t As Integer = 1 To 9
            g.DrawLine(penFondo, pun90(t), New Point(t * 60, 400))
        Next

        ' mPun is the top-left of a 6×6 box, so the white dot with a black outline is centred on
        ' the last click.
        g.FillEllipse(Brushes.White, New Rectangle(mPun, New Size(6, 6)))
        g.DrawEllipse(penLinea, New Rectangle(mPun, New Size(6, 6)))
        e.Graphics.DrawRectangle(Pens.DarkGray, New Rectangle(0, 0, sender.Width - 1, sender.Height - 1))

        ' These GDI objects are created without Using, so they are released by hand at the end.
        penFondo.Dispose()
        penLinea.Dispose()
        penT32c.Dispose()
        penT40c.Dispose()
        fntCurva.Dispose()
        path.Dispose()

    End Sub

    ''' <summary>
    ''' Draws the temperature axis labels below the chart and the current point's temperature,
    ''' vapour pressure and humidity beside it. Each label's x is degree × 12, moved 5 px left from
    ''' 10 degrees upward so two-digit labels sit centred.
    ''' </summary>
    Private Sub picFondo_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picFondo.Paint
        Dim g As System.Drawing.Graphics = e.Graphics

        Using f8 As New Font("Arial", 8), f10 As New Font("TAHOMA", 10), f10b As New Font("TAHOMA", 10, FontStyle.Bold)
            g.DrawString("5º", f8, Brushes.Blue, New Point(5 * 12, 405))
            g.DrawString("10º", f8, Brushes.Blue, New Point(10 * 12 - 5, 405))
            g.DrawString("15º", f8, Brushes.Blue, New Point(15 * 12 - 5, 405))
            g.DrawString("20º", f8, Brushes.Blue, New Point(20 * 12 - 5, 405))
            g.DrawString("25º", f8, Brushes.Blue, New Point(25 * 12 - 5, 405))
            g.DrawString("30º", f8, Brushes.Blue, New Point(30 * 12 - 5, 405))
            g.DrawString("35º", f8, Brushes.Blue, New Point(35 * 12 - 5, 405))
            g.DrawString("40º", f8, Brushes.Blue, New Point(40 * 12 - 5, 405))
            g.DrawString("45º", f8, Brushes.Blue, New Point(45 * 12 - 5, 405))
            g.DrawString("50º", f8, Brushes.Blue, New Point(50 * 12 - 5, 405))
            ' The temperature turns red below 10 or above 30 degrees.
            g.DrawString(IdiomaObj("TempAire", idiomaForm.getListadoDT) & "  " & tempAct & "º", f10, If(tempAct < 10 Or tempAct > 30, Brushes.Red, Brushes.DarkBlue), New PointF(275.0F, 420.0F))
            ' The PPVA value turns red above 2700.
            g.DrawString("PPVA " & ppva & " Pa", f10, If(ppva > 2700, Brushes.Red, Brushes.DarkBlue), New PointF(275.0F, 435.0F))
            g.DrawString(IdiomaObj("HumRel", idiomaForm.getListadoDT), f10b, Brushes.DarkBlue, New PointF(610.0F, 200.0F))
            g.DrawString(humAct & " %", f10b, Brushes.DarkBlue, New PointF(605.0F, 225.0F))
        End Using
    End Sub

    ''' <summary>
    ''' Converts a click into temperature and humidity, stores them in miCon, and repaints both the
    ''' chart and picFondo.
    ''' </summary>
    Private Sub Y_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseClick
        Dim coor As String = "(" & e.X & ", " & e.Y & ")"
        mPun.X = e.X - 3
        mPun.Y = e.Y - 3
        ' Temperature is x / 12 rounded to one decimal, so a click at x = 264 gives 22.0 degrees.
        tempAct = Math.Round(e.X / 12, 1)
        ' Humidity comes from lahumedad, which reads the click's y against the humidity curves at
        ' that temperature.
        humAct = lahumedad(e.Y, Math.Round(e.X / 12, 1))
        ' At 22 degrees: exp(17.27·22 / 259.3) ≈ 4.329, times 6.11 ≈ 26.45, and times humAct 50
        ' gives 1322 for ppva.
        ppva = CInt(Math.Round(6.11 * Math.Exp((17.27 * tempAct) / (237.3 + tempAct)) * humAct, 0))
        miCon.TA = tempAct
        miCon.RH = humAct
        calcula()
        picFondo.Refresh()
    End Sub
    ''' <summary>
    ''' Returns the humidity in percent, to 2 decimals, for chart y at temperature temp. Outside 0
    ''' to 50 degrees lineaHumedadTemp returns Nothing, sacaHum fails reading it, the message box
    ''' shows, and the function returns 0.
    ''' </summary>
    Public Function lahumedad(ByVal humedad As Double, ByVal temp As Double) As Double
        Try
            lahumedad = Math.Round(sacaHum(humedad, lineaHumedadTemp(temp)), 2)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the dtPuntos row for temp when temp is a multiple of 5. Otherwise it returns a row
    ''' interpolated between the nearest rows below and above, or Nothing when either neighbour is
    ''' missing.
    ''' </summary>
    Function lineaHumedadTemp(ByVal temp As Double) As DataRow
        ' The comma-to-dot swap keeps the filter valid when the current culture writes 22.5 as
        ' "22,5", because DataTable expressions need a dot.
        Dim cri As String = "Temperatura" & " = " & temp.ToString.Replace(",", ".")
        Dim qus() As DataRow = dtPuntos.Select(cri)
        If qus.Length > 0 Then
            lineaHumedadTemp = qus(0)
        Else
            Dim humIn As DataRow = humedadMin(temp)
            If humIn Is Nothing Then
                lineaHumedadTemp = Nothing
                Exit Function
            End If
            Dim humSu As DataRow = humedadMax(temp)
            If humSu Is Nothing Then
                lineaHumedadTemp = Nothing
                Exit Function
            End If
            lineaHumedadTemp = InterTemp(temp, humIn, humSu)
        End If

    End Function

    ''' <summary>
    ''' Takes the last row with a lower temperature, relying on Select returning rows in their
    ''' insertion order, which is ascending. For 22 degrees this is the 20-degree row.
    ''' </summary>
    Function humedadMin(ByVal temp As Double) As DataRow
        Dim cri As String = "Temperatura" & " < " & temp.ToString.Replace(",", ".")
        Dim qus() As DataRow = dtPuntos.Select(cri)
        If qus.Length > 0 Then
            humedadMin = qus(qus.Length - 1)
        Else
            humedadMin = Nothing
        End If

    End Function
    ''' <summary>
    ''' Takes the first row with a higher temperature. For 22 degrees this is the 25-degree row.
    ''' </summary>
    Function humedadMax(ByVal temp As Double) As DataRow
        Dim cri As String = "Temperatura" & " > " & temp.ToString.Replace(",", ".")
        Dim qus() As DataRow = dtPuntos.Select(cri)
        If qus.Length > 0 Then
            humedadMax = qus(0)
        Else
            humedadMax = Nothing
        End If

    End Function

    ''' <summary>
    ''' Builds one detached row with the dtPuntos columns in a throwaway table. For 22 degrees,
    ''' between the 20 and 25 rows, each Punto value moves 0.4 of the way from the lower row to the
    ''' upper one.
    ''' </summary>
    Function InterTemp(ByVal temp As Double, ByVal linIN As DataRow, ByVal linSU As DataRow) As DataRow
        Dim dt As New DataTable
        Dim schema As DataColumnCollection = dt.Columns
        dt.Columns.Add("Temperatura", GetType(Integer))
        dt.Columns.Add("Punto100", GetType(Double))
        dt.Columns.Add("Punto90", GetType(Double))
        dt.Columns.Add("Punto80", GetType(Double))
        dt.Columns.Add("Punto70", GetType(Double))
        dt.Columns.Add("Punto60", GetType(Double))
        dt.Columns.Add("Punto50", GetType(Double))
        dt.Columns.Add("Punto40", GetType(Double))
        dt.Columns.Add("Punto30", GetType(Double))
        dt.Columns.Add("Punto20", GetType(Double))
        dt.Columns.Add("Punto10", GetType(Double))
        dt.Columns.Add("Punto0", GetType(Double))
        dt.AcceptChanges()
        dt.AcceptChanges()

        Dim fila As DataRow = dt.NewRow

        fila("Temperatura") = temp
        fila("Punto100") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto100"), linSU("Punto100"))
        fila("Punto90") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto90"), linSU("Punto90"))
        fila("Punto80") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto80"), linSU("Punto80"))
        fila("Punto70") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto70"), linSU("Punto70"))
        fila("Punto60") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto60"), linSU("Punto60"))
        fila("Punto50") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto50"), linSU("Punto50"))
        fila("Punto40") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto40"), linSU("Punto40"))
        fila("Punto30") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto30"), linSU("Punto30"))
        fila("Punto20") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto20"), linSU("Punto20"))
        fila("Punto10") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto10"), linSU("Punto10"))
        fila("Punto0") = interpolar(temp, linIN("Temperatura"), linSU("Temperatura"), linIN("Punto0"), linSU("Punto0"))
        dt.Rows.Add(fila)
        InterTemp = fila

    End Function
    ''' <summary>
    ''' Collects the 11 curve y values in order from Punto100 (highest on screen) to Punto0 = 400,
    ''' finds the curves just above and just below y, and interpolates the humidity between them.
    ''' </summary>
    Public Function sacaHum(ByVal humedad As Double, ByVal mL As DataRow) As Double

        Dim linPuntos As New ArrayList
        With linPuntos
            .Add(CDbl(mL("Punto100")))
            .Add(CDbl(mL("Punto90")))
            .Add(CDbl(mL("Punto80")))
            .Add(CDbl(mL("Punto70")))
            .Add(CDbl(mL("Punto60")))
            .Add(CDbl(mL("Punto50")))
            .Add(CDbl(mL("Punto40")))
            .Add(CDbl(mL("Punto30")))
            .Add(CDbl(mL("Punto20")))
            .Add(CDbl(mL("Punto10")))
            .Add(CDbl(mL("Punto0")))
        End With

        Dim humIn, humSu As Integer
        Dim puIn, puSu As Double

        ' Keeps overwriting the lower pair while curves lie above y and stops at the first curve
        ' below it. Example: Punto60 = 280, Punto50 = 320 and y = 300 give 60 + (20/40)·(−10) =
        ' 55%.
        For i As Integer = 0 To 10
            If linPuntos(i) < humedad Then
                puIn = linPuntos(i)
                humIn = 100 - (i * 10)
            End If
            If linPuntos(i) > humedad Then
                puSu = linPuntos(i)
                humSu = 100 - (i * 10)
                Exit For
            End If
        Next

        ' If y lies above the 100% curve, the lower pair stays at (0, 0), so the result is
        ' interpolated from the top edge at 0%. A y exactly on a curve matches neither test, so
        ' the neighbouring curves are used.
        sacaHum = interpolar(humedad, puIn, puSu, humIn, humSu, 4)

    End Function
    ''' <summary>
    ''' Straight-line interpolation rounded to decimales places. If Xuno equals Xdos the Double
    ''' division gives infinity or NaN rather than raising an error.
    ''' </summary>
    Public Function interpolar(ByVal X As Double, ByVal Xuno As Double, ByVal Xdos As Double, ByVal Yuno As Double, ByVal Ydos As Double, Optional ByVal decimales As Integer = 0) As Double
        interpolar = Math.Round(Yuno + (((X - Xuno) / (Xdos - Xuno)) * (Ydos - Yuno)), decimales)
    End Function
    ''' <summary>
    ''' Returns a brush for the chart cell at pixel (x, y), coloured by the PMV at that cell. The
    ''' caller owns the brush and disposes it.
    ''' </summary>
    Public Function colorPunto(ByVal x As Integer, ByVal y As Integer) As SolidBrush
        ' Air temperature is x / 12 and humidity comes from the same y-to-curve lookup as clicks.
        ' Radiant temperature and air speed are parsed from the labels, which the slider handlers
        ' keep equal to the miCon values.
        Dim valor As Double = calcu(miCon.CLO, miCon.MET, x / 12, CDbl(lblTR.Text), CDbl(lblVel.Text), lahumedad(y, Math.Round(x / 12, 1)))
        Dim colorFin As Color = Color.FromArgb(255, 255, 255)
        ' Blue below −3, red above 3, and a linear blend through pure green at 0. Example: −1
        ' gives (0, 170, 85) and +1 gives (85, 170, 0). A NaN value fails every test and the cell
        ' stays white.
        If Math.Round(valor, 2) < -3 Then
            colorFin = Color.FromArgb(0, 0, 255)
        ElseIf Math.Round(valor, 2) <= 0 Then
            colorFin = Color.FromArgb(0, 85 * valor + 255, -85 * valor)
        ElseIf Math.Round(valor, 2) <= 3 Then
            colorFin = Color.FromArgb(85 * valor, -85 * valor + 255, 0)
        ElseIf Math.Round(valor, 2) > 3 Then
            colorFin = Color.FromArgb(255, 0, 0)
        End If
        colorPunto = New SolidBrush(colorFin)
    End Function
    ''' <summary>
    ''' Computes the predicted mean vote for one set of conditions, with the clothing-surface
    ''' temperature found by iteration. The result is truncated to 2 decimals.
    ''' </summary>
    Public Function calcu(ByVal clo As Double, ByVal met As Double, ByVal ta As Double, _
        ByVal tr As Double, ByVal vel As Double, ByVal rh As Double) As Double
        Dim pmv As Double
        Dim ppd As Double
        Dim tn As Double

        '**************************************************************************
        'WATER VAPOR PRESSURE IN ATMOSPHERE (PA)
        '**************************************************************************
        Dim psaT As Double = Math.Exp(16.6536 - 4030.183 / (ta + 235))
        ' rh is a percentage. At 20 degrees psaT = exp(16.6536 − 4030.183/255) ≈ 2.337, so 50%
        ' gives pa ≈ 1169.
        Dim pa As Double = rh * 10 * psaT

        '**************************************************************************
        'INSULATION OF CLOTHING AREA
        '**************************************************************************
        Dim fcl As Double = 0.155 * clo

        '**************************************************************************
        'METABOLIC RATE
        '**************************************************************************
        Dim m As Double = met * 58.15

        ' The branch point 0.078 sits just above CLO 0.5, where fcl = 0.0775 gives 1 + 1.29·0.0775
        ' ≈ 1.100. At CLO 0.6, fcl = 0.093 gives 1.05 + 0.645·0.093 ≈ 1.110.
        Dim fclMax As Double

        If fcl < 0.078 Then
            fclMax = 1 + (1.29 * fcl)
        Else
            fclMax = 1.05 + (0.645 * fcl)
        End If

        ' At air speed 0.2, hcf = 12.1·√0.2 ≈ 5.41. At speed 0 it is 0, so the
        ' temperature-difference term hcn alone decides hc.
        Dim hcf As Double = 12.1 * Math.Sqrt(vel)
        Dim taa As Double = ta + 273
        Dim tra As Double = tr + 273

        ' Starting guess for the clothing temperature in shifted units. The loop works with x =
        ' temperature / 100.
        Dim tcla As Double = taa + (35.5 - ta) / (3.5 * (6.45 * fcl + 0.1))

        Dim p1 As Double = fcl * fclMax
        Dim p2 As Double = p1 * 3.96
        Dim p3 As Double = p1 * 100
        Dim p4 As Double = p1 * taa
        ' p5 gathers the terms of the balance that do not depend on the current guess. p2, p3 and
        ' p4 scale the radiant and convective parts by fcl·fclMax.
        Dim p5 As Double = 308.7 - 0.028 * m + p2 * (tra / 100) ^ 4

        '**************************************************************************
        'BECAUSE TCL=TAA+( (35.5-ta)/(3.5*(6.45*fcl+0.1)) SEE MAXIMUM OF FCL
        'OCCURS WHEN TA=0 OR FCL TENDS ZERO
        'TCLA=TAA+(35.5/3.675)
        'MAXIMUM VALUE OF TCLA=TAA+9.6616 MAXIMUM TCLA= TA + 9.6616
        'FCLMAX FOR GIVEN TCLA TENDS INFINITY
        '
        '
        'MINIMUM VALUE OF TCLA=TA NOT NORMAL TA GREATER TAM (DRY)
        'FOR GIVEN TCLA FCL TENDS ZERO OR FOR FCL EQUAL ZERO TCLA = TA (> 15 DEG C)

        Dim xn As Double = tcla / 100
        ' xf starts equal to xn, so the first pass only evaluates the balance. Later passes
        ' average the old and new guesses, which damps oscillation. The loop ends once successive
        ' values differ by at most 0.00015.
        Dim xf As Double = xn
        Dim eps As Double = 0.00015
        Dim hc As Double

        Do
            xf = (xf + xn) / 2

            Dim hcn As Double = 2.38 * (Math.Abs(100.0 * xf - taa)) ^ 0.25
            ' hc is the larger of the air-speed term and the term that grows with the fourth root
            ' of the gap between clothing and air temperature.
            If hcf > hcn Then
                hc = hcf
            Else
                hc = hcn
            End If

            xn = (p5 + p4 * hc - p2 * xf ^ 4) / (100 + p3 * hc)

        Loop While Math.Abs(xn - xf) > eps

        ' Converts the converged value back from hundredths to a temperature in degrees.
        Dim tcl As Double = 100 * xn - 273
        '**************************************************************************
        'HEAT LOSS DIFF. THROUGH SKIN
        '**************************************************************************
        Dim hl1 As Double = 3.05 * 0.001 * (5733 - 6.99 * m - pa)
        '**************************************************************************
        'HEAT LOSS BY SWEATING
        '**************************************************************************
        Dim hl2 As Double
        ' Sweating loss applies only above m = 58.15, which is met 1.0. At met 1.6, m = 93.04 and
        ' hl2 ≈ 14.65.
        If m > 58.15 Then
            hl2 = 0.42 * (m - 58.15)
        Else
            hl2 = 0
        End If
        '**************************************************************************
        'LATENT RESPIRATION HEAT LOSS
        '**************************************************************************
        Dim hl3 As Double = 1.7 * 0.00001 * m * (5867 - pa)

        '**************************************************************************
        'DRY RESPIRATION HEAT LOSS
        '**************************************************************************
        Dim hl4 As Double = 0.0014 * m * (34 - ta)

        '**************************************************************************
        'HEAT LOSS BY RADIATION
        '**************************************************************************
        Dim hl5 As Double = 3.96 * fclMax * ((xn ^ 4 - (tra / 100) ^ 4))

        '**************************************************************************
        'HEAT LOSS BY CONVECTION
        '**************************************************************************
        Dim hl6 As Double = fclMax * hc * (tcl - ta)

        '**************************************************************************
        'PREDICTED MEAN VOTE
        '**************************************************************************
        Dim ts As Double = 0.303 * Math.Exp(-0.036 * m) + 0.028
        ' Net heat load: metabolic rate minus the six losses computed above.
        Dim tn2 As Double = m - hl1 - hl2 - hl3 - hl4 - hl5 - hl6
        ' The sensitivity ts falls with activity: at m = 93.04 it is 0.303·e^(−3.35) + 0.028 ≈
        ' 0.0386.
        pmv = ts * tn2
        '**************************************************************************
        'Predicted percentage of occupant dissatisfied with condition
        '**************************************************************************
        ppd = 100 - 95 * Math.Exp((-0.03353 * pmv ^ 4) - (0.2179 * pmv ^ 2))
        Dim porcen As Double
        If vel < 0.2 Then
            porcen = 0.5
        ElseIf vel >= 0.2 And vel < 0.6 Then
            porcen = 0.6
        ElseIf vel >= 0.6 And vel < 1 Then
            porcen = 0.7
        Else
            porcen = 0.5
        End If


        Dim enFa As Double = porcen * tn2

        ' Fix truncates toward zero, so −0.478 becomes −0.47 and 1.239 becomes 1.23.
        calcu = Fix(pmv * 100) / 100
    End Function
#Region "Botones"
    ''' <summary>
    ''' pnBotones is hidden while pnTotal is printed and shown again afterwards.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        pnBotones.Visible = False
        Print_Cuadro(pnTotal, True)
        pnBotones.Visible = True
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        pnBotones.Visible = False
        ' Puts the image returned for pnTotal on the clipboard while pnBotones is hidden.
        My.Computer.Clipboard.SetImage(CaptureCuadro(pnTotal))
        pnBotones.Visible = True
    End Sub

    ''' <summary>
    ''' Returns every input, the marker and the derived boxes to their defaults.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        reseteach()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAyuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAyuda.Click
        ' Sends an F1 key press to the active window, so the button acts like pressing F1.
        My.Computer.Keyboard.SendKeys("{F1}")
    End Sub

#End Region

    ''' <summary>
    ''' Draws the PMV marker on the −3 to +3 scale bar, with the PPD and TN values and their
    ''' translated captions below. All values come from miCon after the last calcula.
    ''' </summary>
    Private Sub grafico_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBarra.Paint
        Dim pmv As Double = Math.Round(miCon.PMV, 2)
        Dim ppd As Double = Math.Round(miCon.PPD, 1)
        Dim tn As Double = Math.Round(miCon.TN, 1)
        Dim maxR, maxG, maxB As Integer
        Dim colorPun, col, posMas As Double

        ' Clamps the marker position to the ends of the scale. The text colour test uses pmv
        ' itself, so exactly ±3 stays black and only values beyond turn red.
        Select Case Math.Round(pmv, 2)
            Case Is <= -3
                col = -3
            Case Is >= 3
                col = 3
            Case Else
                col = pmv
        End Select
        Dim grafico As System.Drawing.Graphics = e.Graphics
        ' −3 maps to x 0, 0 to x 151.5 and +3 to x 303, so each PMV unit spans 50.5 px.
        posMas = (col + 3) * 50.5
        Using negro As New Pen(Color.Black, 5), blanco As New Pen(Color.White, 5)
            grafico.DrawLine(negro, New PointF(posMas, 0), New PointF(posMas, 15))
            grafico.DrawLine(blanco, New PointF(posMas, 15), New PointF(posMas, 47))
            grafico.DrawLine(negro, New PointF(posMas, 47), New PointF(posMas, 57))
        End Using
        Using f8 As New Font("TAHOMA", 8, FontStyle.Regular), f8b As New Font("TAHOMA", 8, FontStyle.Bold), f7 As New Font("Arial", 7, FontStyle.Regular)
            ' Places "PMV:" and its value next to the marker while keeping them on the bar. For
            ' pmv 0 they sit at 126.5 and 151.5. Near the right end (pmv 3) they move to 253 and
            ' 278. Near the left end the label starts at the marker itself.
            grafico.DrawString("PMV:", f8, If(pmv > 3 Or pmv < -3, Brushes.Red, Brushes.Black), New PointF(IIf(posMas - 25 > 0, IIf(posMas + 25 > 300, posMas - 50, posMas - 25), posMas), 60))
            grafico.DrawString(pmv, f8, If(pmv > 3 Or pmv < -3, Brushes.Red, Brushes.Black), New PointF(IIf(posMas - 25 > 0, IIf(posMas + 25 > 300, posMas - 25, posMas), posMas + 25), 60))
            grafico.DrawString("PPD:", f8b, Brushes.Black, New PointF(10, 75))
            grafico.DrawString(ppd, f8b, Brushes.DarkBlue, New PointF(40, 75))
            grafico.DrawString("%", f8b, Brushes.DarkOrange, New PointF(65, 75))
            grafico.DrawString("OT:", f8b, Brushes.Black, New PointF(200, 75))
            grafico.DrawString(tn, f8b, Brushes.DarkBlue, New PointF(225, 75))
            grafico.DrawString("°C", f8b, Brushes.DarkOrange, New PointF(250, 75))
            grafico.DrawString(IdiomaObj("PMV", idiomaForm.getListadoDT), f7, Brushes.Blue, New PointF(10, 95))
            grafico.DrawString(IdiomaObj("PPD", idiomaForm.getListadoDT), f7, Brushes.Blue, New PointF(10, 105))
            grafico.DrawString(IdiomaObj("TN", idiomaForm.getListadoDT), f7, Brushes.Blue, New PointF(10, 115))
        End Using
    End Sub

    ''' <summary>
    ''' Shared by the three air-flow boxes. All three are checked whichever one lost focus: first
    ''' that each is numeric, then each range (20–26, 0.05–0.5, 10–60). The first failure focuses
    ''' its box and raises the localized message.
    ''' </summary>
    Private Sub txtTLA_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTLA.Leave, txtVLMA.Leave, txtTU.Leave
        Try
            If Not IsNumeric(txtTLA.Text) Then
                txtTLA.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 20 ; < " & 26)
            End If
            If Not IsNumeric(txtVLMA.Text) Then
                txtVLMA.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 0.05 ; < " & 0.5)
            End If
            If Not IsNumeric(txtTU.Text) Then
                txtTU.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 10 ; < " & 60)
            End If


            If IsNumeric(txtTLA.Text) And IsNumeric(txtVLMA.Text) And IsNumeric(txtTU.Text) Then 'Aquí, si no es numérico, nada de nada.
                If CDbl(txtTLA.Text) < 20 Or CDbl(txtTLA.Text) > 26 Then
                    txtTLA.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 20 ; < " & 26)
                End If
                If CDbl(txtVLMA.Text) < 0.05 Or CDbl(txtVLMA.Text) > 0.5 Then
                    txtVLMA.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 0.05 ; < " & 0.5)
                End If
                If CDbl(txtTU.Text) < 10 Or CDbl(txtTU.Text) > 60 Then
                    txtTU.Focus()
                    Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 10 ; < " & 60)
                End If
            End If
        Catch ex As Exception
            ' Only the box whose Leave fired is undone, even when the failing check belonged to
            ' another box.
            If sender.name = "txtTLA" Then
                txtTLA.Undo()
            End If
            If sender.name = "txtVLMA" Then
                txtVLMA.Undo()
            End If
            If sender.name = "txtTU" Then
                txtTU.Undo()
            End If
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes txtDR whenever any of the three boxes changes. Any empty, non-numeric or
    ''' out-of-range box sends control to the catch. That is how partial edits, and the box-by-box
    ''' writes in Fichacero, are tolerated.
    ''' </summary>
    Private Sub txtTLA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTLA.TextChanged, txtVLMA.TextChanged, txtTU.TextChanged
        Try
            If Not IsNumeric(txtTLA.Text) Or Not IsNumeric(txtVLMA.Text) Or Not IsNumeric(txtTU.Text) Then
                Throw New Exception
            End If

            If CDbl(txtTLA.Text) < 20 Or CDbl(txtTLA.Text) > 26 Then
                Throw New Exception
            End If
            If CDbl(txtVLMA.Text) < 0.05 Or CDbl(txtVLMA.Text) > 0.5 Then
                Throw New Exception
            End If
            If CDbl(txtTU.Text) < 10 Or CDbl(txtTU.Text) > 60 Then
                Throw New Exception
            End If
            ' With the defaults 23, 0.25 and 20: 11 × 0.2^0.623 (≈ 0.367) × (1.85 + 3.14) ≈ 20.1,
            ' shown as 20.
            txtDR.Text = Math.Round(((34 - CDbl(txtTLA.Text)) * ((CDbl(txtVLMA.Text) - 0.05) ^ 0.623) * ((0.37 * CDbl(txtVLMA.Text) * CDbl(txtTU.Text)) + 3.14)), 0).ToString("#0")
            ' The result is clamped to 0 to 100 by re-reading the text just written.
            txtDR.Text = IIf(CInt(txtDR.Text) < 0, 0, txtDR.Text)
            txtDR.Text = IIf(CInt(txtDR.Text) > 100, 100, txtDR.Text)
        Catch ex As Exception
            ' Invalid input shows "0.0", unlike the other derived boxes, which show "0".
            txtDR.Text = 0.ToString("#0.0")
        End Try


    End Sub

    ''' <summary>
    ''' Rejects anything non-numeric or outside 0 to 8, returns focus to the box, undoes the edit
    ''' and reports the localized error.
    ''' </summary>
    Private Sub txtATAV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtATAV.Leave
        Try
            If Not IsNumeric(txtATAV.Text) Then
                txtATAV.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 0 ; < " & 8)
            End If
            If CDbl(txtATAV.Text) < 0 Or CDbl(txtATAV.Text) > 8 Then
                txtATAV.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 0 ; < " & 8)
            End If
        Catch ex As Exception
            txtATAV.Undo()
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes txtPDpc from a logistic curve of txtATAV, or writes "0" when the value is invalid
    ''' or out of range.
    ''' </summary>
    Private Sub txtATAV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtATAV.TextChanged
        Try
            If Not IsNumeric(txtATAV.Text) Then
                Throw New Exception
            End If

            If CDbl(txtATAV.Text) < 0 Or CDbl(txtATAV.Text) > 8 Then
                Throw New Exception
            End If

            ' For the default 4: exp(5.76 − 3.424) ≈ 10.34, and 100/11.34 ≈ 8.8, shown as 9.
            txtPDpc.Text = Math.Round(100 / (1 + Math.Exp(5.76 - 0.856 * CDbl(txtATAV.Text))), 0).ToString("#0")
            txtPDpc.Text = IIf(CInt(txtPDpc.Text) < 0, 0, txtPDpc.Text)
            txtPDpc.Text = IIf(CInt(txtPDpc.Text) > 100, 100, txtPDpc.Text)
        Catch ex As Exception
            txtPDpc.Text = 0.ToString("#0")
        End Try
    End Sub

    ''' <summary>
    ''' Accepts only numbers from 5 to 40. Otherwise it refocuses, undoes the edit and reports the
    ''' error.
    ''' </summary>
    Private Sub txtTF_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTF.Leave
        Try
            If Not IsNumeric(txtTF.Text) Then
                txtTF.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 5 ; < " & 40)
            End If
            If CDbl(txtTF.Text) < 5 Or CDbl(txtTF.Text) > 40 Then
                txtTF.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "> 5 ; < " & 40)
            End If
        Catch ex As Exception
            txtTF.Undo()
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes txtPDsuelo from txtTF, or writes "0" when the value is invalid or out of range.
    ''' </summary>
    Private Sub txtTF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTF.TextChanged
        Try
            If Not IsNumeric(txtTF.Text) Then
                Throw New Exception
            End If

            If CDbl(txtTF.Text) < 5 Or CDbl(txtTF.Text) > 40 Then
                Throw New Exception
            End If
            ' For the default 20: the exponent is −1.387 + 2.36 − 1 = −0.027, 94·e^(−0.027) ≈
            ' 91.50, and 100 − 91.50 ≈ 8.50, rounded to 9.
            txtPDsuelo.Text = Math.Round(100 - 94 * Math.Exp(-1.387 + 0.118 * CDbl(txtTF.Text) - 0.0025 * CDbl(txtTF.Text) * CDbl(txtTF.Text)), 0).ToString("#0")
            txtPDsuelo.Text = IIf(CInt(txtPDsuelo.Text) < 0, 0, txtPDsuelo.Text)
            txtPDsuelo.Text = IIf(CInt(txtPDsuelo.Text) > 100, 100, txtPDsuelo.Text)
        Catch ex As Exception
            txtPDsuelo.Text = 0.ToString("#0")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the surface-type list with four translated entries whose order matches the indices 0
    ''' to 3 used by cmbTipoSUP and txtPR.
    ''' </summary>
    Public Sub IniCmbTipoSUP()
        Try
            cmbTipoSUP.Items.Clear()
            Dim opciones() As String = {IdiomaObj("T01", idiomaForm.getListadoDT), _
                                IdiomaObj("T02", idiomaForm.getListadoDT), _
                                IdiomaObj("T03", idiomaForm.getListadoDT), _
                                IdiomaObj("T04", idiomaForm.getListadoDT)}
            cmbTipoSUP.Items.AddRange(opciones)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the clothing list with seven translated entries, in the order that
    ''' cmbBekleidung_SelectedIndexChanged maps to CLO values.
    ''' </summary>
    Public Sub IniCmbRopa()
        Try
            cmbBekleidung.Items.Clear()
            Dim opciones21() As String = {IdiomaObj("R01", idiomaForm.getListadoDT), _
                                IdiomaObj("R02", idiomaForm.getListadoDT), _
                                IdiomaObj("R03", idiomaForm.getListadoDT), _
                                IdiomaObj("R04", idiomaForm.getListadoDT), _
                                IdiomaObj("R05", idiomaForm.getListadoDT), _
                                IdiomaObj("R06", idiomaForm.getListadoDT), _
                                IdiomaObj("R07", idiomaForm.getListadoDT)}
            cmbBekleidung.Items.AddRange(opciones21)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the activity list with seven translated entries, in the order that
    ''' cmbTatigkeit_SelectedIndexChanged maps to MET values.
    ''' </summary>
    Public Sub IniCmbAct()
        Try

            cmbTatigkeit.Items.Clear()
            Dim opciones() As String = {IdiomaObj("A01", idiomaForm.getListadoDT), _
                                    IdiomaObj("A02", idiomaForm.getListadoDT), _
                                    IdiomaObj("A03", idiomaForm.getListadoDT), _
                                    IdiomaObj("A04", idiomaForm.getListadoDT), _
                                    IdiomaObj("A05", idiomaForm.getListadoDT), _
                                    IdiomaObj("A06", idiomaForm.getListadoDT), _
                                    IdiomaObj("A07", idiomaForm.getListadoDT)}

            cmbTatigkeit.Items.AddRange(opciones)
        Catch ex As Exception
            objError.MsgAnexo = "Compuertas"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the clothing index to a fixed CLO value and recalculates. An index with no case, such
    ''' as −1, leaves CLO unchanged.
    ''' </summary>
    Private Sub cmbBekleidung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBekleidung.SelectedIndexChanged
        Select Case cmbBekleidung.SelectedIndex
            Case 0
                miCon.CLO = 0.0
            Case 1
                miCon.CLO = 0.1
            Case 2
                miCon.CLO = 0.3
            Case 3
                miCon.CLO = 0.5
            Case 4
                miCon.CLO = 0.7
            Case 5
                miCon.CLO = 1.0
            Case 6
                miCon.CLO = 1.5

            Case 7
                miCon.CLO = 0.77
        End Select
        calcula()
    End Sub

    ''' <summary>
    ''' Each surface type gets its own default for txtPR and its own logistic formula for txtpdPR.
    ''' </summary>
    Private Sub cmbTipoSUP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoSUP.SelectedIndexChanged
        Select Case cmbTipoSUP.SelectedIndex
            Case 0
                ' Writing txtPR.Text raises txtPR_TextChanged, which already computes txtpdPR for
                ' this index. The next line then writes the same value again.
                txtPR.Text = 23
                ' With 23: exp(2.84 − 4.002) ≈ 0.313, and 100/1.313 − 5.5 ≈ 70.7, giving 71. The
                ' other defaults give 8 for type 1, 10 for type 2 and 19 for type 3.
                txtpdPR.Text = Math.Round(((100 / (1 + Math.Exp(2.84 - (0.174 * CInt(txtPR.Text)))))) - 5.5, 0)
            Case 1
                txtPR.Text = 15
                txtpdPR.Text = Math.Round((100 / (1 + Math.Exp(9.93 - (0.5 * CInt(txtPR.Text))))), 0)
            Case 2
                txtPR.Text = 35
                txtpdPR.Text = Math.Round(((100 / (1 + Math.Exp(3.72 - (0.052 * CInt(txtPR.Text)))))) - 3.5, 0)
            Case 3
                txtPR.Text = 15
                txtpdPR.Text = Math.Round((100 / (1 + Math.Exp(6.61 - (0.345 * CInt(txtPR.Text))))), 0)
        End Select
        ' Clamps the percentage to 0 to 100 by reading back the text just written.
        txtpdPR.Text = IIf(CInt(txtpdPR.Text) < 0, 0, txtpdPR.Text)
        txtpdPR.Text = IIf(CInt(txtpdPR.Text) > 100, 100, txtpdPR.Text)
    End Sub

    ''' <summary>
    ''' Only an upper limit is enforced, and it depends on the surface type: 23, 15, 35 or 15. With
    ''' no type selected the limit stays 0.
    ''' </summary>
    Private Sub txtPR_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPR.Leave
        Try
            Dim valo As Integer = 0

            Select Case cmbTipoSUP.SelectedIndex
                Case 0
                    valo = 23
                Case 1
                    valo = 15
                Case 2
                    valo = 35
                Case 3
                    valo = 15
            End Select
            If Not IsNumeric(txtPR.Text) Then
                txtPR.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "< " & valo)
            End If
            ' CInt rounds decimals first, so "15.4" passes a limit of 15 while "15.6" becomes 16
            ' and fails.
            If CInt(txtPR.Text) > valo Then
                txtPR.Focus()
                Throw New Exception(SacaError("5201", controles.superFrm.textosTB) & "< " & valo)
            End If
        Catch ex As Exception
            txtPR.Undo()
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Same limits and formulas as cmbTipoSUP_SelectedIndexChanged, applied to whatever the user
    ''' types. Invalid or too-large input shows "0".
    ''' </summary>
    Private Sub txtPR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPR.TextChanged
        Try
            Dim valo As Integer = 0

            Select Case cmbTipoSUP.SelectedIndex
                Case 0
                    valo = 23
                Case 1
                    valo = 15
                Case 2
                    valo = 35
                Case 3
                    valo = 15
            End Select

            If Not IsNumeric(txtPR.Text) Then
                Throw New Exception
            End If

            If CInt(txtPR.Text) > valo Then
                Throw New Exception
            End If

            Select Case cmbTipoSUP.SelectedIndex
                Case 0
                    txtpdPR.Text = Math.Round(((100 / (1 + Math.Exp(2.84 - (0.174 * CInt(txtPR.Text)))))) - 5.5, 0)
                Case 1
                    txtpdPR.Text = Math.Round((100 / (1 + Math.Exp(9.93 - (0.5 * CInt(txtPR.Text))))), 0)
                Case 2
                    txtpdPR.Text = Math.Round(((100 / (1 + Math.Exp(3.72 - (0.052 * CInt(txtPR.Text)))))) - 3.5, 0)
                Case 3
                    txtpdPR.Text = Math.Round((100 / (1 + Math.Exp(6.61 - (0.345 * CInt(txtPR.Text))))), 0)
            End Select
            txtpdPR.Text = IIf(CInt(txtpdPR.Text) < 0, 0, txtpdPR.Text)
            txtpdPR.Text = IIf(CInt(txtpdPR.Text) > 100, 100, txtpdPR.Text)
        Catch ex As Exception
            txtpdPR.Text = 0.ToString("#0")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the default inputs, and each write raises its TextChanged handler. ToString follows
    ''' the current culture, as do the IsNumeric and CDbl calls that read these values back.
    ''' </summary>
    Sub Fichacero()
        txtTLA.Text = 23.ToString("#0.#")
        txtVLMA.Text = 0.25.ToString("0.##")
        txtTU.Text = 20.ToString("#0.#")
        txtATAV.Text = 4.ToString("#.#")
        txtTF.Text = 20.ToString("#0.#")
        txtPR.Text = 15.ToString("#0.#")
    End Sub
End Class
