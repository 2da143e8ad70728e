''' <summary>
''' Distintos controles visuales
''' </summary>
Public Class miPanelTitulo
    Inherits Panel
    ''' <summary>
    ''' Backing fields for the properties. Only the colorBelvovia and tamano setters derive extra
    ''' drawing state, and none of the setters triggers a repaint, so a change shows on the next
    ''' Paint.
    ''' </summary>
    Protected _titulo As String = ""
    Protected _borde As Boolean = False
    Protected _donde As orientacion = orientacion.Horizontal
    Protected _colorBelvovia As Boolean = True
    ''' <summary>
    ''' Stays empty until colorBelvovia is assigned, because only that setter gives the band its
    ''' colour.
    ''' </summary>
    Dim colorin As Color = Nothing
    Protected _tamano As tamano = tamano.m
    ''' <summary>
    ''' Band thickness and text offset in pixels. They are set only by the tamano setter and stay 0
    ''' until it runs, even though _tamano and letraTitulo start at the medium values.
    ''' </summary>
    Protected grosorTitulo, centroTitulo As Integer
    Dim letraTitulo As Font = New Font("Tahoma", 14, FontStyle.Bold)

    Public Property titulo As String
        Get
            Return _titulo
        End Get
        Set(value As String)
            _titulo = value
        End Set
    End Property

    Public Property borde As Boolean
        Get
            Return _borde
        End Get
        Set(value As Boolean)
            _borde = value
        End Set
    End Property

    Public Property donde As orientacion
        Get
            Return _donde
        End Get
        Set(value As orientacion)
            _donde = value
        End Set
    End Property

    Public Property colorBelvovia As Boolean
        Get
            Return _colorBelvovia
        End Get
        Set(value As Boolean)
            _colorBelvovia = value
            If _colorBelvovia Then
                colorin = Color.FromArgb(0, 153, 89)
            Else
                colorin = Color.FromArgb(153, 153, 153)
            End If
        End Set
    End Property
    Public Property tamano As tamano
        Get
            Return _tamano
        End Get
        Set(value As tamano)
            _tamano = value
            ' The old font is kept so it can be disposed after replacement. The identity check
            ' matters when the value matches no Case: letraTitulo is left unchanged and must not
            ' be disposed.
            Dim anterior As Font = letraTitulo
            Select Case _tamano
                Case tamano.no
                    grosorTitulo = 0
                    centroTitulo = 0
                    letraTitulo = Nothing
                Case tamano.xs
                    ' Each step adds 10 pixels of thickness, 2 to 3 pixels of offset and 2 points
                    ' of font size. For example, m gives a 40-pixel band with 14-point text.
                    grosorTitulo = 20
                    centroTitulo = 5
                    letraTitulo = New Font("Tahoma", 10, FontStyle.Bold)
                Case tamano.s
                    grosorTitulo = 30
                    centroTitulo = 7
                    letraTitulo = New Font("Tahoma", 12, FontStyle.Bold)
                Case tamano.m
                    grosorTitulo = 40
                    centroTitulo = 10
                    letraTitulo = New Font("Tahoma", 14, FontStyle.Bold)
                Case tamano.l
                    grosorTitulo = 50
                    centroTitulo = 13
                    letraTitulo = New Font("Tahoma", 16, FontStyle.Bold)
                Case tamano.xl
                    grosorTitulo = 60
                    centroTitulo = 16
                    letraTitulo = New Font("Tahoma", 18, FontStyle.Bold)
            End Select
            If anterior IsNot Nothing AndAlso anterior IsNot letraTitulo Then anterior.Dispose()
        End Set
    End Property

    ''Pinta la tabla de valores
    Private Sub pnValores_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        'pinta el borde
        If _borde Then
            ' DrawRectangle covers x through x+width, so subtracting 1 keeps the right and bottom
            ' edges inside the client area.
            Using borde As New Pen(Color.FromArgb(153, 153, 153), 1.0F)
                e.Graphics.DrawRectangle(borde, New Rectangle(0, 0, sender.Width - 1, sender.Height - 1))
            End Using
        End If
        ' The band and title are drawn only when the underlying value of _tamano is not 0.
        If _tamano <> 0 Then
            Using fondo As New SolidBrush(colorin)
                ' A value of 0 draws a band across the top and anything else draws one down the
                ' left. Either way it leaves a 5-pixel margin on both sides.
                If _donde = 0 Then
                    e.Graphics.FillRectangle(fondo, 5, 5, sender.width - 10, grosorTitulo)
                Else
                    e.Graphics.FillRectangle(fondo, 5, 5, grosorTitulo, sender.Height - 10)
                End If
            End Using

            If _donde = 0 Then
                Using blanco As New SolidBrush(Color.White)
                    ' The text baseline is offset plus a tenth of the thickness. For m that is 10
                    ' + 40/10 = 14.
                    e.Graphics.DrawString(_titulo, letraTitulo, blanco, 10, centroTitulo + (grosorTitulo / 10))
                End Using
            Else
                ' The text is measured so the rotation origin sits one text-length below the band
                ' top. With a width of 80, the origin is at y=85, and after the 270-degree
                ' rotation the text reads upward, ending near y=5.
                Dim sizeTxtTitulo As Size = TextRenderer.MeasureText(_titulo, letraTitulo)
                Dim wtituloAjustado As Integer = sizeTxtTitulo.Width

                e.Graphics.TranslateTransform(centroTitulo, wtituloAjustado + 5)
                e.Graphics.RotateTransform(270)
                Using blanco As New SolidBrush(Color.White)
                    e.Graphics.DrawString(_titulo, letraTitulo, blanco, 0, 0)
                End Using
                ' Without this reset, anything drawn later with this Graphics would stay rotated
                ' and shifted.
                e.Graphics.ResetTransform()
            End If
        End If
    End Sub
    ''bloquea o activa los controles hijos del panel
    Public Sub bloquea(Optional ByVal bloquea As Boolean = True)
        ' Enabled takes the argument directly, so the default True enables the direct children and
        ' False disables them.
        Dim ctrl As Control
        For Each ctrl In Controls
            ctrl.Enabled = bloquea
        Next
    End Sub
End Class
