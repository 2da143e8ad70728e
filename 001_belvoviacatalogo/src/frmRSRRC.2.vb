' Sets up a calculator form: on load it creates the calculator object, hooks a custom painter onto
' the background picture, applies language texts and tab order, resets the option controls, and
' replays any initial data before deleting it. The painter reads the segment lengths from text
' boxes and sums them into a total. It then draws a ruler showing the total and each segment's
' length, and fills a bar for each segment whose flag (cBK, cVR, cRS, cDBB) is set and whose
' length is positive. clsError exceptions are shown or rethrown as they are, while other
' exceptions are wrapped in the shared objError.
Option Compare Text

Imports belvovia.datos.Excepcion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion

Partial Public Class frmRSRRC
    Inherits belvovia.controles.frmBase



    Private Sub frmRRSRRC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try


            modBK = New BELVOVIA.Calculators.SoldeVo.Compuertas.clsBK


            ' picReglas runs on every repaint of picFondo, and it also rewrites txtL_RR, so the
            ' total is recomputed each time the picture paints.
            AddHandler picFondo.Paint, AddressOf picReglas
            ' idiomaForm must exist before CargarIdiomas runs, because that method reads its text
            ' list.
            idiomaForm = New clsIdiomas(idioma, Name)

            CargarIdiomas()
            Tabulame()

            ReseteaCh()
            creaLinea()

            ' Default value 5 is shown with one decimal, using the current culture's separator.
            txtVs.Text = 5.ToString("#0.0")

            cBK = True
            cVR = True
            cRS = True
            btnGraba.Visible = False


            ' The initial data is applied once through lanzame and then deleted, so it is consumed
            ' by this load.
            If Not datosIni Is Nothing Then
                Me.lanzame(datosIni)
                datosIni.Delete()
            End If


        Catch ex As clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "RRS-RR-C"
            objError.Excepcion = ex
            msgError(objError)


        End Try
    End Sub
    ''' <summary>
    ''' Rethrows clsError unchanged and wraps any other exception in objError, so the Load handler's
    ''' catch blocks display it.
    ''' </summary>
    Private Sub ReseteaCh()

        Try
            btnVs.Checked = True
            btnImpulsion.Checked = True
            IniCmbmodbk()
            revisaTodo()
            cBK = True
            cVR = True
            cRS = True
            btnGraba.Visible = False
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError

        End Try

    End Sub



    Private Sub CargarIdiomas()


        '   * idioma del formulario

        Try

            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Me.Text = miTitulo.Text


        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub


    ''' <summary>
    ''' Paint handler that computes the total length and draws the ruler, the segment labels and the
    ''' segment bars.
    ''' </summary>
    Private Sub picReglas(sender As Object, e As PaintEventArgs)


        Dim g As Graphics
        Dim L As Integer
        Dim pen As Pen = Nothing
        Dim fuente As Font = Nothing
        Dim brochaAzul As SolidBrush = Nothing
        Dim brochaVerde As SolidBrush = Nothing


        Dim Length_BK As Integer
        Dim Length_VR As Integer
        Dim Length_RS As Integer
        Dim Length_DBB As Integer
        Dim Length_RR As Integer


        ' Runs outside the Try, so an exception here leaves the paint handler.
        repasaDatos()


        Try

            ' CType on the box text throws for non-numeric input; the empty Catch below swallows
            ' it, and drawing stops at that point.
            Length_BK = CType(txtL_BK.Text, Integer)
            Length_VR = CType(txtL_VR.Text, Integer)
            Length_RS = CType(txtL_RS.Text, Integer)
            ' DBB length is the count times the step, for example 3 and 500 give 1500; with 1000,
            ' 2000 and 500 for the other segments the total is 5000.
            Length_DBB = CType(txtL_DBB.Text, Integer) * CType(txtST_DBB.Text, Integer)
            Length_RR = Length_BK + Length_VR + Length_RS + Length_DBB
            txtL_RR.Text = Length_RR

            g = e.Graphics
            pen = New Pen(Color.FromArgb(0, 153, 89), 1)
            fuente = New Font("Arial", 9, FontStyle.Regular)
            brochaAzul = New SolidBrush(Color.Blue)
            brochaVerde = New SolidBrush(Color.FromArgb(0, 153, 89))


            'rectangulo grande             
            g.DrawLine(pen, New Point(7, 195), New Point(935, 195))
            g.DrawLine(pen, New Point(7, 195), New Point(7, 200))
            g.DrawLine(pen, New Point(935, 195), New Point(935, 200))
            g.DrawString(Length_RR.ToString & " mm.", fuente,
            brochaAzul, New Point(500, 180))
            g.DrawString("<10 m.", fuente,
              brochaAzul, New Point(900, 180))


            'rectangulo divisioiones
            g.DrawLine(pen, New Point(7, 220), New Point(935, 220))
            g.DrawLine(pen, New Point(7, 220), New Point(7, 225))
            g.DrawLine(pen, New Point(206, 220), New Point(206, 225))
            g.DrawLine(pen, New Point(405, 220), New Point(405, 225))
            g.DrawLine(pen, New Point(604, 220), New Point(604, 225))
            g.DrawLine(pen, New Point(935, 220), New Point(935, 225))
            pen.Dispose()
            'valores

            If Length_BK > 0 Then
                g.DrawString(Length_BK & " mm.", fuente,
               brochaAzul, New Point(100, 200))

            End If
            If Length_VR > 0 Then
                g.DrawString(Length_VR & " mm.", fuente,
             brochaAzul, New Point(300, 200))

            End If
            If Length_RS > 0 Then
                g.DrawString(Length_RS & " mm.", fuente,
           brochaAzul, New Point(500, 200))

            End If
            If Length_DBB > 0 Then
                g.DrawString(Length_DBB & " mm.", fuente,
           brochaAzul, New Point(750, 200))

            End If

            ' Bar row sits at y 230 and is 15 px high; the first three cells are 199 px wide at x
            ' 7, 206 and 405, and the last spans 330 px from 604, matching the tick marks above.
            L = 230

            If cBK And Length_BK > 0 Then
                g.FillRectangle(brochaVerde, 7, L, 199, 15)
            Else
                ' The white fill paints over any earlier green when the flag is off or the length
                ' is zero.
                g.FillRectangle(Brushes.White, 7, L, 199, 15)
            End If


            If cVR And Length_VR > 0 Then
                g.FillRectangle(brochaVerde, 206, L, 199, 15)
            Else
                g.FillRectangle(Brushes.White, 206, L, 199, 15)
            End If


            If cRS And Length_RS > 0 Then
                g.FillRectangle(brochaVerde, 405, L, 199, 15)
            Else
                g.FillRectangle(Brushes.White, 405, L, 199, 15)
            End If

            If cDBB And Length_DBB > 0 Then
                g.FillRectangle(brochaVerde, 604, L, 330, 15)
            Else
                g.FillRectangle(Brushes.White, 604, L, 330, 15)
            End If

        Catch ex As Exception

        Finally
            ' Finally releases the drawing objects even when parsing fails partway.
            If fuente IsNot Nothing Then fuente.Dispose()
            If brochaAzul IsNot Nothing Then brochaAzul.Dispose()
            If brochaVerde IsNot Nothing Then brochaVerde.Dispose()
            If pen IsNot Nothing Then pen.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Assigns TabIndex i+1 in the order listed in kOrdenTabControles; empty names are skipped, and
    ''' a failed lookup is swallowed so the remaining controls still get their index.
    ''' </summary>
    Public Sub Tabulame()
        Dim strn As String

        strn = ""


        For i As Integer = 0 To kOrdenTabControles.Length - 1 Step +1
            strn = kOrdenTabControles(i)

            Try
                If strn <> "" Then FormCtrlByName(strn).TabIndex = i + 1

            Catch

            End Try


        Next
    End Sub
    ''' <summary>
    ''' Restores the filter boxes to their defaults, showing "0" for Vzu and 5 with one decimal for
    ''' Vs.
    ''' </summary>
    Public Sub clear_txtFiltro()

        Try

            txtVzu.Text = 0.ToString("#0")
            txtVs.Text = 5.ToString("#0.0")


        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "ALPETY"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
End Class
