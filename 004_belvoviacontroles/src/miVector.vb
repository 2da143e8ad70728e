' A tab-like strip that builds one button for each visible Panel beside it whose Tag is not empty,
' and switches those panels on click. VB_Load reads Parent.Controls, calls AddNewButton for each
' such panel and then ubicame to fit the control's width. Each button keeps its panel in Tag and
' shows the panel's Tag as text. ClickHandler and BontonClick show one panel, hide the rest,
' recolour the buttons and record the choice in pulsado.
Imports System
Imports System.ComponentModel

Public Class miVector
    'Paneles que actuaran como botones

    Inherits System.Windows.Forms.UserControl
    Public pulsado As String

#Region "VARIABLES PRIVADAS"
    ''' <summary>
    ''' Buttons in creation order, which is the order of the panels in Parent.Controls; Remove
    ''' always takes the last one.
    ''' </summary>
    Private arraylistbot As ArrayList = New ArrayList
    Private hastvalores As Hashtable = New Hashtable

    ''' <summary>
    ''' Left edge for the next button; VB_Load resets it to 0 before rebuilding.
    ''' </summary>
    Private posultBoton As Integer = 0
    Private espaciado As Integer = 2


    Private colorBoton As Color = Color.FromArgb(0, 159, 89)
    Private colorPanel As Color = Color.FromArgb(176, 176, 176)


#End Region

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Cast of the list entry, so an index outside 0 to Count-1 throws.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Integer) As Button
        Get
            Return CType(Me.arraylistbot(Index), Button)
        End Get
    End Property
#Region "Propiedades"
    Public Property valores() As Hashtable
        Get
            Return Me.hastvalores
        End Get
        Set(ByVal Value As Hashtable)
            ' Stores a copy, so later changes to the caller's table are not seen here; the getter
            ' hands out the stored table itself.
            Me.hastvalores = New Hashtable(Value)

        End Set
    End Property
#End Region


    ''' <summary>
    ''' Measures the caption in the button's font; the Single width is converted to Integer on
    ''' return.
    ''' </summary>
    Public Function calcularUnBoton(ByVal cadena As Button) As Integer
        Dim textLen As Integer
        Using label1 As New Label
            label1.Text = cadena.Text
            label1.Font = cadena.Font
            Using g As Graphics = label1.CreateGraphics()
                Dim sizeF As SizeF = g.MeasureString(cadena.Text, cadena.Font)
                textLen = sizeF.Width
            End Using
        End Using
        Return textLen
    End Function
    Public Function AddNewButton(ByVal pnl As System.Windows.Forms.Panel) As Button
        Dim ultimoBoton = New Button
        Try


            Dim anchobot As Integer = 0
            arraylistbot.Add(ultimoBoton)
            ultimoBoton.Height = 24
            ultimoBoton.BackColor = pnl.BackColor
            ultimoBoton.FlatStyle = FlatStyle.Flat
            ultimoBoton.Tag = pnl
            ultimoBoton.Anchor = AnchorStyles.Left
            ultimoBoton.Text = pnl.Tag
            ultimoBoton.Left = posultBoton
            ultimoBoton.ForeColor = Color.White
            ultimoBoton.Font = New Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            ' Mono draws a button's caption only inside the button less 4 pixels a side, and not at all
            ' where its line is higher than that, so the button is at least its line plus 8 pixels high.
            ultimoBoton.Height = Math.Max(ultimoBoton.Height, TextRenderer.MeasureText(ultimoBoton.Text, ultimoBoton.Font).Height + 8)
            ' A caption 60 pixels wide gives a button 78 wide, and the next button then starts 80
            ' further right.
            anchobot = calcularUnBoton(ultimoBoton) + 18

            posultBoton += anchobot + espaciado
            ultimoBoton.Width = anchobot

            Me.Controls.Add(ultimoBoton)

            AddHandler ultimoBoton.Click, AddressOf ClickHandler
            AddHandler ultimoBoton.Paint, AddressOf botonPaint

        Catch ex As Exception
            MsgBox(ex.Message)


        End Try
        Return ultimoBoton
    End Function
#Region "Pintar"
    ''' <summary>
    ''' Clips the button to a shape with both top corners cut by 3 pixels and outlines that shape.
    ''' For a 78 by 24 button the points are (0,3), (3,0), (74,0), (77,3), (77,24) and (0,24).
    ''' </summary>
    Private Sub botonPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)


        Dim p1 As Integer = 3
        Dim A As New Point(0, p1)
        Dim B As New Point(p1, 0)

        Dim C As New Point(sender.Width - p1 - 1, 0)
        Dim D As New Point(sender.Width - 1, p1)
        Dim puntoE As New Point(sender.Width - 1, sender.Height)
        Dim F As New Point(0, sender.Height)


        Dim puntos() As Point = New Point() {A, B, C, D, puntoE, F}

        Dim myPath As New System.Drawing.Drawing2D.GraphicsPath()
        myPath.AddPolygon(puntos)
        myPath.CloseFigure()
        Dim myRegion As New System.Drawing.Region(myPath)
        ' The old region is disposed only after the new one is assigned, so the button is never
        ' left holding a disposed region.
        Dim regionAnterior As System.Drawing.Region = sender.Region
        sender.Region = myRegion
        If regionAnterior IsNot Nothing Then regionAnterior.Dispose()

        Dim lapiz As New System.Drawing.Pen(System.Drawing.Color.DarkGray, 4)
        e.Graphics.DrawPath(lapiz, myPath)
        lapiz.Dispose()
        myPath.Dispose()


    End Sub
#End Region
    ''' <summary>
    ''' Detaches the handlers and disposes the button; the panel it pointed to is left as it was.
    ''' </summary>
    Public Sub Remove()
        If arraylistbot.Count > 0 Then
            Dim boton As Button = Me.Item(arraylistbot.Count - 1)
            Me.Controls.Remove(boton)
            arraylistbot.RemoveAt(arraylistbot.Count - 1)
            RemoveHandler boton.Click, AddressOf ClickHandler
            RemoveHandler boton.Paint, AddressOf botonPaint
            boton.Dispose()
        End If
    End Sub


    ''' <summary>
    ''' Every panel is hidden and every button greyed first, so the clicked one is left as the only
    ''' one shown and green.
    ''' </summary>
    Public Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)

        For Each Ctr As Control In arraylistbot
            If TypeOf (Ctr.Tag) Is Windows.Forms.Panel Then
                Ctr.Tag.Visible = False
            End If
            If TypeOf (Ctr) Is Button Then
                Ctr.BackColor = colorPanel
            End If
        Next
        CType(sender, Windows.Forms.Button).BackColor = colorBoton
        CType(CType(sender, Windows.Forms.Button).Tag, Windows.Forms.Panel).Visible = True
        ' The panel's Tag is the same string as the button's text, which lets BontonClick select
        ' by that text.
        pulsado = CType(CType(sender, Windows.Forms.Button).Tag, Windows.Forms.Panel).Tag
    End Sub

    ''' <summary>
    ''' Selects by caption; every button whose text matches is shown and highlighted, and if none
    ''' matches all panels are hidden while pulsado still takes the given text.
    ''' </summary>
    Public Sub BontonClick(ByVal BOTON As String)
        For Each Ctr As Control In arraylistbot
            If Ctr.Text = BOTON Then
                If TypeOf (Ctr.Tag) Is Windows.Forms.Panel Then
                    Ctr.Tag.Visible = True
                End If
                If TypeOf (Ctr) Is Button Then
                    Ctr.BackColor = colorBoton
                End If
            Else
                If TypeOf (Ctr.Tag) Is Windows.Forms.Panel Then
                    Ctr.Tag.Visible = False
                End If
                If TypeOf (Ctr) Is Button Then
                    Ctr.BackColor = colorPanel
                End If
            End If
        Next
        pulsado = BOTON
    End Sub
    ''' <summary>
    ''' Cargar lista de botones vector
    ''' </summary>
    Public Sub VB_Load()
        While arraylistbot.Count > 0
            Remove()
        End While
        arraylistbot.RemoveRange(0, arraylistbot.Count)
        posultBoton = 0
        ' Needs a parent; only Panels that are visible at this moment get a button.
        For Each Control As Control In Me.Parent.Controls
            If TypeOf (Control) Is Windows.Forms.Panel And Control.Visible = True And Control.Tag <> "" Then
                AddNewButton(CType(Control, Windows.Forms.Panel))
            End If
        Next
        ubicame()
    End Sub

    Public Sub ubicame()
        Dim a As Integer = 0
        For Each Ctr As Control In arraylistbot
            If TypeOf (Ctr.Tag) Is Windows.Forms.Panel Then
                a += Ctr.Width + espaciado
            End If
        Next
        ' Buttons of 78 and 50 give 80 plus 52, which is 132, so the width is 130: the right edge
        ' of the last button, without its trailing gap.
        Me.Width = a - 2
    End Sub
End Class
