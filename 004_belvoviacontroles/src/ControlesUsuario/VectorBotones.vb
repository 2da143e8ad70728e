' Builds a strip of tab-like buttons, one per visible, tagged panel next to this control, and
' switches which panel is shown. VB_Load clears the strip, walks the parent's controls and calls
' AddNewButton or AddNewButton10 for each qualifying panel, then ubicame resizes and shifts the
' strip to fit. Each button keeps its panel in Tag and takes its caption from the panel's Tag.
' posultBoton carries the next free X position from one add to the next, so buttons are added, and
' removed, in left-to-right order. Clicking a button (ClickHandler) or naming one (BontonClick)
' hides every linked panel and greys every button, then highlights the chosen one and shows its
' panel.
Namespace ControlesUsuario
Public Class VectorBotones
    'Declarando las variables
    Public pulsado As String
    Private arraylistbot As New ArrayList
    Private hastvalores As New Hashtable
    ''' <summary>
    ''' Left edge for the next button; each add advances it by the button width plus espaciado, and
    ''' Remove pulls it back to the removed button's Left.
    ''' </summary>
    Private posultBoton As Integer = 0
    Private espaciado As Integer = 2
    Private colorBoton As Color = Color.FromArgb(0, 159, 89)
    Private colorPanel As Color = Color.FromArgb(176, 176, 176)

    '/* Propiedades */
    Default ReadOnly Property item(ByVal Index As Integer) As Button
        Get
            Return CType(arraylistbot(Index), Button)
        End Get
    End Property
    Public Property valores() As Hashtable
        Get
            Return hastvalores
        End Get
        Set(ByVal Value As Hashtable)
            ' Stores a shallow copy of the table passed in, so later changes to the caller's table
            ' are not seen here; the getter returns the stored instance itself.
            hastvalores = New Hashtable(Value)
        End Set
    End Property

    ''' <summary>
    ''' Measures the caption in the button's font with a Graphics taken from a throwaway Label and
    ''' returns that width rounded to an Integer; the Label and the Graphics are both disposed on
    ''' return.
    ''' </summary>
    Public Function calcularUnBoton(ByVal cadena As Button) As Integer
        Using tamPalabra As New Label
            tamPalabra.Text = cadena.Text
            tamPalabra.Font = cadena.Font
            Using g As Graphics = tamPalabra.CreateGraphics
                Return g.MeasureString(cadena.Text, cadena.Font).Width
            End Using
        End Using
    End Function
    Public Function AddNewButton(ByVal pnl As System.Windows.Forms.Panel) As Windows.Forms.Button
        Dim nueboton As System.Windows.Forms.Button = New Windows.Forms.Button
        Try
            'Designar el tamaño del boton segun la cantidad de palabras de la cadena     
            Dim tam_palabra As Integer = 0

            'Agregar botón al arraylist   
            arraylistbot.Add(nueboton)

            'Designar nuevas propiedades al botón creado
            nueboton.Height = 36
            nueboton.BackColor = pnl.BackColor
            nueboton.FlatStyle = FlatStyle.Flat
            ' The panel goes in Tag so the click handlers can show it, and the caption comes from
            ' the panel's own Tag.
            nueboton.Tag = pnl
            nueboton.Anchor = AnchorStyles.Left
            nueboton.Text = pnl.Tag
            nueboton.Left = posultBoton
            nueboton.ForeColor = Color.White
            nueboton.Font = New Font("Trebuchet MS", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            ' Width is the text width plus 20 pixels of padding: text 60 wide gives a button 80
            ' wide at Left 0, and the next button then starts at 82.
            tam_palabra = calcularUnBoton(nueboton) + 20

            posultBoton = posultBoton + tam_palabra + espaciado
            nueboton.Width = tam_palabra

            Me.Controls.Add(nueboton)
            AddHandler nueboton.Click, AddressOf ClickHandler
            AddHandler nueboton.Paint, AddressOf Me.botonPaint
        Catch ex As Exception
            ' On any failure the message is shown and the button is still returned, and it may
            ' already be in arraylistbot.
            MsgBox(ex.Message)
        End Try
        Return nueboton
    End Function

    ''' <summary>
    ''' Larger variant with the same placement rule: 42 pixels high, Verdana 11.25 and 30 pixels of
    ''' padding instead of 20.
    ''' </summary>
    Public Function AddNewButton10(ByVal pnl As System.Windows.Forms.Panel) As Windows.Forms.Button
        Dim nueboton As System.Windows.Forms.Button = New Windows.Forms.Button
        Try
            '//Designar el tamaño del boton segun la cantidad de palabras de la cadena     
            Dim tam_palabra As Integer = 0

            '//Agregar botón al arraylist   
            arraylistbot.Add(nueboton)

            '//Designar nuevas propiedades al botón creado
            nueboton.Height = 42
            nueboton.BackColor = pnl.BackColor
            nueboton.FlatStyle = FlatStyle.Flat
            nueboton.Tag = pnl
            nueboton.Anchor = AnchorStyles.Left
            nueboton.Text = pnl.Tag
            nueboton.Left = posultBoton
            nueboton.ForeColor = Color.White
            nueboton.Font = New Font("Verdana", 11.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

            tam_palabra = calcularUnBoton(nueboton) + 30

            posultBoton = posultBoton + tam_palabra + espaciado
            nueboton.Width = tam_palabra

            Me.Controls.Add(nueboton)
            AddHandler nueboton.Click, AddressOf ClickHandler
            AddHandler nueboton.Paint, AddressOf Me.botonPaint
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return nueboton
    End Function

    ''' <summary>
    ''' Clips the button to an octagon whose corners are cut 3 pixels each way and traces its
    ''' outline with a 3-pixel white pen; this runs on every paint, so the previous Region is
    ''' disposed when it is replaced.
    ''' </summary>
    Private Sub botonPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim altura As Integer = 3
        Dim Point1 As New Point(0, altura)                                 '/* Esquina Superior Izquierda */
        Dim Point2 As New Point(altura, 0)
        Dim Point3 As New Point(sender.Width - altura, 0)                  '/* Esquina Superior Derecha   */
        Dim Point4 As New Point(sender.Width, altura)
        Dim Point5 As New Point(sender.Width, sender.Height - altura)      '/* Esquina Inferior Derecha   */
        Dim Point6 As New Point(sender.Width - altura, sender.Height)
        Dim Point7 As New Point(altura, sender.Height)                     '/* Esquina Inferior Izquierda */
        Dim Point8 As New Point(0, sender.Height - altura)

        Dim Puntos() As Point = {Point1, Point2, Point3, Point4, Point5, Point6, Point7, Point8} '/* Matriz de Coordenadas */
        'CREACIÓN DEL OBJETO GRAPHICSPATH
        Dim forma As New System.Drawing.Drawing2D.GraphicsPath   '/* GrahicsPath Puntos, para efectos del ControlBox, si se envia Point, se traza una linea desde el ultimo punto al origen */

        '//REGISTRO DE COORDENADAS
        forma.AddPolygon(Puntos)
        '//CERRANDO EL DIBUJO
        forma.CloseFigure()
        '//ENVIAMOS EL BUFFER A LA REGIÓN
        Dim Redondo As New Region(forma)
        Dim anterior As Region = sender.Region
        sender.Region = Redondo
        If anterior IsNot Nothing AndAlso anterior IsNot Redondo Then anterior.Dispose()

        Using lapiz As New Pen(Color.White, 3.0)
            e.Graphics.DrawPath(lapiz, forma)
        End Using
        forma.Dispose()

    End Sub
    Public Sub Remove()
        If arraylistbot.Count > 0 Then
            ' Resetting posultBoton to the removed button's Left lets the next added button take
            ' its slot; with no buttons the call does nothing.
            posultBoton = Me.item(arraylistbot.Count - 1).Left
            Me.Controls.Remove(Me.item(arraylistbot.Count - 1))
            arraylistbot.RemoveAt(arraylistbot.Count - 1)
        End If
    End Sub
    Public Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim c As Control
        For Each c In arraylistbot
            '/* chequeando si hay un panel asociado */
            If TypeOf c.Tag Is Panel Then
                c.Tag.Visible = False
            End If
            If TypeOf c Is Windows.Forms.Button Then
                c.BackColor = colorPanel
            End If
        Next
        '//Cambiar propiedades al pulsar el botón
        CType(sender, Windows.Forms.Button).BackColor = colorBoton
        CType(CType(sender, Windows.Forms.Button).Tag, Windows.Forms.Panel).Visible = True

        pulsado = CType(CType(sender, Windows.Forms.Button).Tag, Windows.Forms.Panel).Tag

    End Sub
    Public Sub BontonClick(ByVal BOTON As String)
        Dim control As Control
        For Each control In arraylistbot
            ' Matching is by caption, so every button whose Text equals BOTON is selected; with no
            ' match every panel is hidden.
            If control.Text = BOTON Then
                '/* chequeando si hay un panel asociado */
                If TypeOf control.Tag Is Panel Then
                    control.Tag.Visible = True
                End If
                If TypeOf control Is Windows.Forms.Button Then
                    control.BackColor = colorBoton
                End If
            Else
                '/* chequeando si hay un panel asociado */
                If TypeOf control.Tag Is Panel Then
                    control.Tag.Visible = False
                End If
                If TypeOf control Is Windows.Forms.Button Then
                    control.BackColor = colorPanel
                End If
            End If
        Next
        pulsado = BOTON
    End Sub
    Public Sub VB_Load(Optional ByVal letra10 As Boolean = False)
        ' Existing buttons are taken out of the control and the list, and the position is reset,
        ' so repeated loads do not stack buttons.
        For Each viejo As Button In arraylistbot
            Me.Controls.Remove(viejo)
        Next
        arraylistbot.RemoveRange(0, arraylistbot.Count)
        posultBoton = 0

        Dim control As Control
        '//Crear un botón por cada panel visible del contenedor
        For Each control In Me.Parent.Controls
            If TypeOf control Is Windows.Forms.Panel And control.Visible And control.Tag <> "" Then
                If letra10 = True Then
                    Me.AddNewButton10(control)
                Else
                    Me.AddNewButton(control)
                End If
            End If
        Next

        ubicame()
    End Sub
    Public Sub ubicame()
        Dim Anchura As Integer = 0
        Dim control As Control
        '//Sumar la anchura de los botones
        For Each control In arraylistbot
            If TypeOf control.Tag Is Panel Then
                Anchura = Anchura + (control.Width + espaciado)
            End If
        Next
        ' Shifts the control left by its growth so the right edge stays about where it was:
        ' buttons 80 and 60 wide give Anchura 144, so a strip at X 500 with Width 100 moves to X
        ' 459 with Width 142.
        Me.Location = New Point(Me.Location.X - (Anchura - Me.Width - 3), Me.Location.Y)
        Me.Width = Anchura - 2
    End Sub
End Class
End Namespace
