''' <summary>
''' Modal message box whose buttons and icon are picked by two integer codes. The constructor only
''' stores the message, title and codes. Load then builds the language object from superFrm.idioma
''' and this form's name, applies the translations, and lastly calls revisaBotones, which sizes the
''' label and form to the message and places the buttons. The affirmative buttons close with Yes and
''' the negative ones with No, and that is the value clsAvisoNw.miAviso returns.
''' </summary>
Public Class frmAvisoNw
    Private _tipo As Integer
    Private _cartel As Integer
    Private _bTextos As String()

    ''' <summary>
    ''' Names for the tipo argument: Informacion shows Aceptar, Confirmar Aceptar and Cancelar,
    ''' Preguntar Añadir and Modificar.
    ''' </summary>
    Public Enum TipoAviso As Integer
        ''' <summary>
        ''' Only 0, 1 and 3 are named here; revisaBotones also handles 2 (Si and No) and 11 (two
        ''' wide buttons with caller texts).
        ''' </summary>
        Informacion = 0
        Confirmar = 1
        Preguntar = 3
    End Enum

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(mensaje As String, Optional titulo As String = "", Optional tipo As Integer = 0, Optional cartel As Integer = 0, Optional bTextos As String() = Nothing)
        Me.New()
        txtMensaje.Text = mensaje
        ' A blank or whitespace title keeps the caption set in the designer.
        If titulo.Trim() <> "" Then Me.Text = titulo

        _tipo = tipo
        _cartel = cartel

        ' Read only when tipo is 11: entry 0 becomes the Aceptar text and entry 1 the Cancelar
        ' text, so the array needs at least two items in that case.
        _bTextos = bTextos
    End Sub

#Region "Declaraciones"
    Protected idiomaForm As belvovia.datos.Aplicacion.Grupos.clsIdiomas
#End Region


#Region "Eventos"
    Private Sub frm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        'Cargar Idiomas
        idiomaForm = New belvovia.datos.Aplicacion.Grupos.clsIdiomas(superFrm.idioma, Me.Name)
        'Carga de Idiomas
        Call CargarIdiomas()

        ' Runs after the language pass, so the button texts set here for tipo 11 are written last.
        Call revisaBotones()
    End Sub

    Private Sub CargarIdiomas()
        ' A failure while translating is reported through msgError and does not stop Load, so the
        ' buttons are still laid out.
        Try
            'Revisamos el idioma
            Call revisaIdioma(Me, idiomaForm.getListadoDT())
        Catch ex As Exception
            'Error
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub


    Private Sub btnAceptar_Click(sender As System.Object, e As System.EventArgs) Handles btnAceptar.Click, btnNuevo.Click, btnSi.Click
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub
    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click, btnNO.Click, btnModifica.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

#End Region


#Region "Funciones"
    Private Sub revisaBotones()

        ' Mono sizes the autosized label on one line, cut at its maximum width: it takes the size of
        ' the message wrapped at that width, as Windows gives it.
        Dim alto As Integer = TextRenderer.MeasureText(txtMensaje.Text, txtMensaje.Font, New Drawing.Size(txtMensaje.MaximumSize.Width, 0), TextFormatFlags.WordBreak).Height
        ' AutoSize is turned off so the measured size sticks, and the Top-Left anchor keeps the
        ' label from stretching when the form is resized below.
        txtMensaje.AutoSize = False
        txtMensaje.Anchor = AnchorStyles.Top Or AnchorStyles.Left
        txtMensaje.Size = New Drawing.Size(txtMensaje.MaximumSize.Width, alto)

        ' Buttons sit 75 pixels above the form's bottom: a 40-pixel message gives a form 190 high
        ' and buttons at y 115.
        Me.Size = New Drawing.Size(430, txtMensaje.Height + 150)

        ' A tipo outside 0, 1, 2, 3 and 11 makes no button visible here.
        Select Case _tipo
            Case 0
                btnAceptar.Visible = True
                btnAceptar.Size = New Drawing.Size(138, 25)
                btnAceptar.Location = New Drawing.Point((136), Me.Height - 75)
            Case 1
                btnAceptar.Visible = True
                btnAceptar.Size = New Drawing.Size(138, 25)
                ' Two-button layouts put 138-wide buttons at x 98 and 260, leaving 24 pixels
                ' between them.
                btnAceptar.Location = New Drawing.Point((98), Me.Height - 75)

                btnCancelar.Visible = True
                btnCancelar.Size = New Drawing.Size(138, 25)
                btnCancelar.Location = New Drawing.Point((260), Me.Height - 75)
            Case 2
                btnSi.Visible = True
                btnSi.Size = New Drawing.Size(138, 25)
                btnSi.Location = New Drawing.Point((98), Me.Height - 75)

                btnNO.Visible = True
                btnNO.Size = New Drawing.Size(138, 25)
                btnNO.Location = New Drawing.Point((260), Me.Height - 75)
            Case 3
                btnNuevo.Visible = True
                btnNuevo.Size = New Drawing.Size(138, 25)
                btnNuevo.Location = New Drawing.Point((98), Me.Height - 75)

                btnModifica.Visible = True
                btnModifica.Size = New Drawing.Size(138, 25)
                btnModifica.Location = New Drawing.Point((260), Me.Height - 75)

            Case 11
                btnAceptar.Visible = True
                btnAceptar.Size = New Drawing.Size(200, 25)
                btnAceptar.Location = New Drawing.Point(5, Me.Height - 75)

                btnCancelar.Visible = True
                btnCancelar.Size = New Drawing.Size(200, 25)
                btnCancelar.Location = New Drawing.Point(210, Me.Height - 75)

                btnAceptar.Text = _bTextos(0)
                btnCancelar.Text = _bTextos(1)
        End Select

        ' The base name is the My namespace with every "My" removed, followed by resCarteles, so
        ' "App.My" gives "App.resCarteles".
        Dim rm As New System.Resources.ResourceManager(My.Application.GetType().Namespace.Replace("My", "") & "resCarteles", My.Application.GetType().Assembly)

        ' A cartel outside 0 to 3 leaves the picture box image as it was.
        Select Case _cartel
            Case 0
                picCartel.Image = CType(rm.GetObject("msgAtencion"), Drawing.Bitmap)
            Case 1
                picCartel.Image = CType(rm.GetObject("msgPregunta"), Drawing.Bitmap)
            Case 2
                picCartel.Image = CType(rm.GetObject("msgError"), Drawing.Bitmap)
            Case 3
                picCartel.Image = CType(rm.GetObject("msgInforma"), Drawing.Bitmap)
        End Select


    End Sub

#End Region

End Class
