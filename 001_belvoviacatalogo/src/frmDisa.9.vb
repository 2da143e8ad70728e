' Turns the four distance fields into a velocity diagram for the model selected in the grid. A
' TextChanged handler shared by txtX, txtY, txtLpa and txtLsu sets each entry to zero when it is
' outside its allowed range, then hands all four values to calculaVel. calculaVel takes the grid's
' current row from dtDISA's default view and passes it, with the four values, to the iModel method
' for that model family. It then asks pintaGx to redraw picCuarto. pintaGx paints a background
' picture from rm and overlays labels read from the same row. Model names are compared
' case-insensitively in the Select Case blocks because of Option Compare Text.
Option Compare Text
Option Explicit On

Imports SelroLix.disa
Imports System.Resources
Partial Public Class frmDisa
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Dispatches on the MODELO column; each model has a plain name and an -HT name that share one
    ''' branch. The row object itself goes to the iModel method, and pintaGx afterwards reads X, Y,
    ''' Lpa, Lsu and the Vmax columns from that same row, so the call comes before the redraw. Any
    ''' exception, such as a current index outside the view, is swallowed and leaves picCuarto as it
    ''' was.
    ''' </summary>
    Private Sub calculaVel(ByVal laX As Double, ByVal laY As Double, ByVal laLpa As Double, ByVal laLsu As Double)
        Try
            Dim linea As DataRow
            ' Indexes the DefaultView, not the table, with the grid's current row index. The
            ' grid's row order therefore has to match the view's sort and filter for the right
            ' model to be picked.
            linea = dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row

            If Not IsNothing(linea) Then
                Select Case linea("MODELO").ToString
                    Case "DISA-300-H", "DISA-300-HT"

                        iModel.miVelocidad300(linea, laX, laY, laLpa, laLsu)

                    Case "DISA-601-H", "DISA-601-HT"

                        iModel.miVelocidad601(linea, laX, laY, laLpa, laLsu)

                    Case "DISA-H-H", "DISA-H-HT"

                        iModel.miVelocidadH(linea, laX, laY, laLpa, laLsu)

                    Case "DISA-W-H", "DISA-W-HT"

                        iModel.miVelocidadW(linea, laX, laY, laLpa, laLsu)
                    ' DISA-B rows match here only so they pass through without any velocity call;
                    ' the check below still redraws them.
                    Case "DISA-B-H", "DISA-B-HT"

                    Case "DISA-360-H", "DISA-360-HT"

                        iModel.miVelocidad360(linea, laX, laY, laLpa, laLsu)
                End Select
                ' DISA-B models get Nothing instead of the row, so pintaGx takes its Else path and
                ' shows only the V_FONDO background rather than a labelled diagram.
                If linea("MODELO").ToString.StartsWith("DISA-B") Then
                    pintaGx(picCuarto, Nothing)
                Else
                    pintaGx(picCuarto, linea)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on a change to any of the four boxes and always reads all four, so one edit recomputes
    ''' with the current values of the others. A value becomes 0 when it is not numeric or is
    ''' outside its inclusive range: X and Y 1 to 7, Lpa 1 to 10, Lsu 5 to 25. For example, Lsu "30"
    ''' gives 0, while Lsu "12" gives 12.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtX.TextChanged, txtY.TextChanged, txtLpa.TextChanged, txtLsu.TextChanged
        Try
            Dim laX As Double = 0
            Dim laY As Double = 0
            Dim laLpa As Double = 0
            Dim laLsu As Double = 0

            ' OrElse stops before CDbl when the text is not numeric, so an entry such as "abc"
            ' yields 0 instead of a conversion error. The inner Or evaluates both sides, which
            ' only happens once the text is known to be numeric.
            If Not IsNumeric(txtX.Text) OrElse (CDbl(txtX.Text) < 1 Or CDbl(txtX.Text) > 7) Then
                laX = 0
            Else
                laX = CDbl(txtX.Text)
            End If

            If Not IsNumeric(txtY.Text) OrElse (CDbl(txtY.Text) < 1 Or CDbl(txtY.Text) > 7) Then
                laY = 0.0
            Else
                laY = CDbl(txtY.Text)
            End If
            If Not IsNumeric(txtLpa.Text) OrElse (CDbl(txtLpa.Text) < 1 Or CDbl(txtLpa.Text) > 10) Then
                laLpa = 0.0
            Else
                laLpa = CDbl(txtLpa.Text)
            End If
            If Not IsNumeric(txtLsu.Text) OrElse (CDbl(txtLsu.Text) < 5 Or CDbl(txtLsu.Text) > 25) Then
                laLsu = 0
            Else
                laLsu = CDbl(txtLsu.Text)
            End If
            ' sender is late-bound here, so the calculation runs only when the changed box has
            ' CausesValidation set. Setting it to False on a box lets that box's text change
            ' without triggering a recalculation.
            If sender.CAUSESVALIDATION = True Then calculaVel(laX, laY, laLpa, laLsu)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces PBx.Image with a fresh bitmap, draws the model's background, then overlays text
    ''' labels taken from lin. Each group of labels is drawn only when its controlling value is
    ''' above zero, so a zero there hides that part of the diagram. A non-null row whose model name
    ''' matches no Case leaves the new bitmap with nothing drawn on it.
    ''' </summary>
    Private Sub pintaGx(ByVal PBx As PictureBox, ByVal lin As DataRow)
        ' The old bitmap is disposed before it is replaced, so the redraws triggered by each
        ' keystroke do not pile up undisposed images.
        If Not IsNothing(PBx.Image) Then PBx.Image.Dispose()
        ' The 560 by 280 size matches the destination rectangle used for every background, so each
        ' resource picture is stretched to fill the whole bitmap.
        PBx.Image = New Bitmap(560, 280)
        Dim grafi As Graphics
        grafi = Graphics.FromImage(PBx.Image)
        If Not IsNothing(lin) Then
            Select Case lin("MODELO").ToString
                Case "DISA-300-H", "DISA-300-HT"
                    ' The 300 model has two background variants chosen by btnR1. The label
                    ' coordinates in the two branches below are laid out for the matching variant,
                    ' so changing one image means moving its coordinates too.
                    grafi.DrawImage(CType(rm.GetObject(CType(IIf(btnR1.Checked, "V_DISA300_1", "V_DISA300_2"), String)), Bitmap), New Rectangle(0, 0, 560, 280))

                    If btnR1.Checked Then
                        If CDbl(lin("VmaxTe")) > 0.0 Then
                            ' X is drawn twice at different positions in each variant, and only
                            ' while VmaxTe is positive.
                            grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 100, 70)
                            grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 200, 70)
                            grafi.DrawString("y: " + lin("Y").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 420, 70)

                            ' Values under 0.1 are shown as the literal "<0,1" with a comma
                            ' decimal. Otherwise the value is padded on the left to four
                            ' characters, so 3 prints as "Vmax1:    3m/s".
                            grafi.DrawString("Vmax1: " + If(lin("VmaxTe") < 0.1, "<0,1", lin("VmaxTe").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Green), 135, 160)
                        End If
                    Else

                        If CDbl(lin("VmaxTe")) > 0.0 Then
                            grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 170, 90)
                            grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 300, 90)
                            grafi.DrawString("y: " + lin("Y").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 465, 80)

                            grafi.DrawString("Vmax1: " + If(lin("VmaxTe") < 0.1, "<0,1", lin("VmaxTe").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Green), 230, 160)

                        End If
                    End If
                    ' Only the 300 model reads VmaxPa and Lpa. It also labels VmaxSu as Vmax3,
                    ' whereas the other models call that same value Vmax2.
                    If CDbl(lin("VmaxPa")) > 0.0 Then
                        grafi.DrawString("L1: " + lin("Lpa").ToString + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 455, 135)
                        grafi.DrawString("Vmax2: " + If(lin("VmaxPa") < 0.1, "<0,1", lin("VmaxPa").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Green), 430, 160)
                    End If
                    If CDbl(lin("VmaxSu")) > 0.0 Then
                        grafi.DrawString("L2: " + lin("Lsu").ToString + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 450, 230)
                        grafi.DrawString("Vmax3: " + If(lin("VmaxSu") < 0.1, "<0,1", lin("VmaxSu").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Orange), 230, 240)
                    End If
                Case "DISA-601-H", "DISA-601-HT"
                    grafi.DrawImage(CType(rm.GetObject("V_DISA601"), Bitmap), New Rectangle(0, 0, 560, 280))

                    If CDbl(lin("VmaxTe")) > 0.0 Then
                        grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 70, 180)
                        grafi.DrawString("y: " + lin("Y").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 80)
                        grafi.DrawString("Vmax1: " + If(lin("VmaxTe") < 0.1, "<0,1", lin("VmaxTe").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Green), 20, 160)
                    End If
                    If CDbl(lin("VmaxSu")) > 0.0 Then
                        grafi.DrawString("L2: " + lin("Lsu").ToString + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 450, 230)
                        grafi.DrawString("Vmax2: " + If(lin("VmaxSu") < 0.1, "<0,1", lin("VmaxSu").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Orange), 100, 240)
                    End If
                    If CDbl(lin("Xw")) > 0.0 Then
                        grafi.DrawString("Xw: " + lin("Xw").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 210, 180)
                    End If
                    If CDbl(lin("Xkr")) > 0.0 Then
                        grafi.DrawString("Xkr: " + lin("Xkr").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 210, 80)
                    End If
                    If CDbl(lin("TV")) > 0.0 Then
                        grafi.DrawString("TV: " + lin("TV").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 440, 100)
                    End If
                    If CDbl(lin("I")) > 0.0 Then
                        grafi.DrawString("I: " + lin("I").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 450, 115)
                    End If
                Case "DISA-H-H", "DISA-H-HT"
                    grafi.DrawImage(CType(rm.GetObject("V_DISAH"), Bitmap), New Rectangle(0, 0, 560, 280))

                    If CDbl(lin("VmaxTe")) > 0.0 Then
                        grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 240, 215)

                        ' The y label is drawn with DirectionVertical, so its text runs top to
                        ' bottom starting at x 480; the W branch does the same a little higher.
                        grafi.DrawString("y: " + lin("Y").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 480, 120, New StringFormat(StringFormatFlags.DirectionVertical))
                        grafi.DrawString("Vmax1: " + If(lin("VmaxTe") < 0.1, "<0,1", lin("VmaxTe").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DarkViolet), 410, 215)
                    End If
                    If CDbl(lin("VmaxSu")) > 0.0 Then
                        grafi.DrawString("L2: " + lin("Lsu").ToString + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 350, 235)
                        grafi.DrawString("Vmax2: " + If(lin("VmaxSu") < 0.1, "<0,1", lin("VmaxSu").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Orange), 100, 240)
                    End If
                    If CDbl(lin("Xw")) > 0.0 Then
                        grafi.DrawString("Xw: " + lin("Xw").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 190, 160)
                    End If
                    If CDbl(lin("Xkr")) > 0.0 Then
                        grafi.DrawString("Xkr: " + lin("Xkr").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 130, 70)
                    End If
                    If CDbl(lin("TV")) > 0.0 Then
                        grafi.DrawString("TV: " + lin("TV").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 70, 110)
                    End If
                    If CDbl(lin("I")) > 0.0 Then
                        grafi.DrawString("I: " + lin("I").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 80, 125)
                    End If
                Case "DISA-W-H", "DISA-W-HT"
                    grafi.DrawImage(CType(rm.GetObject("V_DISAW"), Bitmap), New Rectangle(0, 0, 560, 280))

                    If CDbl(lin("VmaxTe")) > 0.0 Then
                        grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 240, 205)
                        grafi.DrawString("y: " + lin("Y").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 480, 110, New StringFormat(StringFormatFlags.DirectionVertical))
                        grafi.DrawString("Vmax1: " + If(lin("VmaxTe") < 0.1, "<0,1", lin("VmaxTe").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DarkViolet), 410, 205)
                    End If
                    If CDbl(lin("VmaxSu")) > 0.0 Then
                        grafi.DrawString("L2: " + lin("Lsu").ToString + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 350, 230)
                        grafi.DrawString("Vmax2: " + If(lin("VmaxSu") < 0.1, "<0,1", lin("VmaxSu").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Orange), 100, 240)

                    End If
                    If CDbl(lin("Xw")) > 0.0 Then
                        grafi.DrawString("Xw: " + lin("Xw").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 190, 160)

                    End If
                    If CDbl(lin("Xkr")) > 0.0 Then
                        grafi.DrawString("Xkr: " + lin("Xkr").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 125, 45)

                    End If
                    If CDbl(lin("TV")) > 0.0 Then
                        grafi.DrawString("TV: " + lin("TV").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 70, 100)

                    End If
                    If CDbl(lin("I")) > 0.0 Then
                        grafi.DrawString("I: " + lin("I").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 80, 115)
                    End If
                ' calculaVel never passes a DISA-B row, so this branch runs only when a caller
                ' hands one in directly. It draws the plain V_FONDO background without labels.
                Case "DISA-B-H", "DISA-B-HT"
                    grafi.DrawImage(CType(rm.GetObject("V_FONDO"), Bitmap), New Rectangle(0, 0, 560, 280))
                Case "DISA-360-H", "DISA-360-HT"
                    ' The 360 labels use the same coordinates and colours as the 601 ones; only
                    ' the background picture differs.
                    grafi.DrawImage(CType(rm.GetObject("V_DISA360"), Bitmap), New Rectangle(0, 0, 560, 280))

                    If CDbl(lin("VmaxTe")) > 0.0 Then
                        grafi.DrawString("x: " + lin("X").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 70, 180)
                        grafi.DrawString("y: " + lin("Y").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 50, 80)
                        grafi.DrawString("Vmax1: " + If(lin("VmaxTe") < 0.1, "<0,1", lin("VmaxTe").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Green), 20, 160)

                    End If
                    If CDbl(lin("VmaxSu")) > 0.0 Then
                        grafi.DrawString("L2: " + lin("Lsu").ToString + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Black), 450, 230)
                        grafi.DrawString("Vmax2: " + If(lin("VmaxSu") < 0.1, "<0,1", lin("VmaxSu").ToString.PadLeft(4)) + "m/s", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Orange), 100, 240)
                    End If
                    If CDbl(lin("Xw")) > 0.0 Then
                        grafi.DrawString("Xw: " + lin("Xw").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 210, 180)

                    End If
                    If CDbl(lin("Xkr")) > 0.0 Then
                        grafi.DrawString("Xkr: " + lin("Xkr").ToString.PadLeft(4) + "m", New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.DimGray), 210, 80)

                    End If
                    If CDbl(lin("TV")) > 0.0 Then
                        grafi.DrawString("TV: " + lin("TV").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 440, 100)

                    End If
                    If CDbl(lin("I")) > 0.0 Then
                        grafi.DrawString("I: " + lin("I").ToString.PadLeft(4), New Font("Tahoma", 10, FontStyle.Regular), New SolidBrush(Color.Navy), 450, 115)
                    End If
            End Select
        Else
            ' With no row, only the V_FONDO background is shown. Because the bitmap is new, any
            ' labels from the previous model disappear.
            grafi.DrawImage(CType(rm.GetObject("V_FONDO"), Bitmap), New Rectangle(0, 0, 560, 280))

        End If


    End Sub

End Class
