' Draws an order code as a layered sketch on a control. The order is split into dimensions, then
' resource strings turn those dimensions into a caption and a macro of trace names. pintaGx then
' stacks the bitmap resources named in the macro onto PictureBox1 in a fixed order. Setting
' Modelo, with Recurso set before it if used, loads the resource set. Pedido must come afterwards,
' because ProcesaPedido reads Combinaciones, Literal, Trazado and IxTrzMax, which Inicialización
' loads. The setters and each resize repaint from the stored _macro and _text.
Option Compare Text

Public Class schDespiece
    ''' <summary>
    ''' The application namespace with "My" removed serves as the prefix of resource names; for
    ''' example, "belvovia.catalogo.My" becomes "belvovia.catalogo.".
    ''' </summary>
    Private resxNS As String = My.Application.GetType().Namespace.Replace("My", "") ' "belvovia.catalogo."
    Private rm As Resources.ResourceManager
    ''' <summary>
    ''' Resource names in drawing order; each later layer is painted over the earlier ones.
    ''' </summary>
    Private rscOrdenPintado() As String
    Private rscTrazado As String
    Private rscLiteral As String
    ''' <summary>
    ''' Highest dimension index that the Trazado and Literal placeholders may use; the dimension
    ''' array is padded up to it.
    ''' </summary>
    Private rscIxTrzMax As Integer
    ''' <summary>
    ''' Groups separated by "|" of values joined with "+"; when all values of a group appear in the
    ''' order, they are merged into one dimension.
    ''' </summary>
    Private rscCombinaciones As String
    Private _recurso As String = ""
    Private _modelo As String = ""
    Private _macro As String
    Private _text As String
    Private _pedido As String
    Private _separador As String = "-"

    Public Property Separador() As String
        '----------------------------------------------------
        'PROPIEDAD Separador: separador de las dimensiones del pedido
        '----------------------------------------------------
        Get
            Separador = _separador
        End Get
        Set(value As String)
            _separador = value
        End Set
    End Property
    Public Property Pedido() As String
        '----------------------------------------------------
        'PROPIEDAD Pedido: simulación de codigo de pedido
        '----------------------------------------------------
        Get
            Pedido = _pedido
        End Get
        Set(value As String)
            _pedido = value
            ' Each assignment processes the order at once, so Modelo and Separador must already be
            ' set.
            Call ProcesaPedido()
        End Set
    End Property
    Public Property dbgMacro() As String
        '----------------------------------------------------
        'PROCEDIMIENTO Macro de trazados (usado para depurar)
        '----------------------------------------------------
        Get
            dbgMacro = _macro
        End Get
        Set(value As String)
            _macro = value
            ' Draws a macro directly, without an order code.
            pintaGx(PictureBox1, _macro)
        End Set
    End Property
    Public Property Recurso() As String
        '----------------------------------------------------
        'PROPIEDAD Recurso: recurso donde se almacenan los datos de la clase
        '----------------------------------------------------
        Get
            Recurso = _recurso
        End Get
        Set(value As String)
            _recurso = value
        End Set
    End Property
    Public Property Modelo() As String
        '----------------------------------------------------
        'PROPIEDAD Modelo: nombre de la carpeta donde está el trzXX compilado
        '----------------------------------------------------
        Get
            Modelo = _modelo
        End Get
        Set(value As String)
            ' Resources are reloaded only when the name changes. If loading throws, the name is
            ' cleared, but the control still repaints.
            If Not value = _modelo Then
                _modelo = value
                Try
                    Inicialización()
                Catch
                    _modelo = ""
                End Try
            End If
            pintaGx(PictureBox1, _macro)
        End Set
    End Property
    Public Property Literal() As String
        '----------------------------------------------------
        'PROPIEDAD Literal: texto identificativo del trazado
        '----------------------------------------------------
        Get
            Literal = _text
        End Get
        Set(value As String)
            _text = value
            ' The caption drawn is this value until the next Pedido assignment overwrites _text.
            pintaGx(PictureBox1, _macro)
        End Set
    End Property
    Public ReadOnly Property Image() As Image
        Get
            Image = PictureBox1.Image
        End Get
    End Property

    Private Sub schDespiece_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        '----------------------------------------
        ' Redimensiona la imágen
        '----------------------------------------
        Try
            ' The bitmap is sized to the parent, so each resize redraws it; errors here are
            ' ignored.
            pintaGx(PictureBox1, _macro)
        Catch
        End Try
    End Sub
    Private Sub Inicialización()
        '----------------------------------------------------
        'PROCEDIMIENTO Incializa diversos parámetro del control
        '----------------------------------------------------
        Dim nombreRecurso As String = _recurso
        ' Recurso takes precedence over Modelo as the resource name.
        If String.IsNullOrEmpty(nombreRecurso) Then nombreRecurso = _modelo
        rm = New Resources.ResourceManager(resxNS & nombreRecurso, My.Application.GetType().Assembly)
        ' OrdenPintado is required: if the key is missing, GetString gives Nothing and Split
        ' throws, which the Modelo setter catches.
        rscOrdenPintado = rm.GetString("OrdenPintado").Split(" ")
        rscTrazado = rm.GetString("Trazado")
        rscLiteral = rm.GetString("Literal")
        If rscLiteral Is Nothing Then rscLiteral = ""
        rscIxTrzMax = rm.GetString("IxTrzMax")
        rscCombinaciones = rm.GetString("Combinaciones")
    End Sub
    Private Sub ProcesaPedido()
        '----------------------------------------------------
        'INTERPRETA UN CODIGO DE PEDIDO CON EL FIN DE ESTABLECER EL TRAZO
        '----------------------------------------------------
        Try
            ' COMPLETA HASTA IXTRZMAX PARÁMETROS CON STRINGS VACÍOS
            ' CUANDO LAS CONDICIONALES VAN ENLAZADAS EN EL MISMO PARÁMETRO LO RESUELVE ANTES
            Dim dimensiones() As String = _pedido.Split(_separador)
            Dim macro As String
            Dim pedidoFiltrado() As String
            Dim ixAux As Integer
            Dim traz() As String

            ' Each combination is matched only when every one of its values appears among the
            ' dimensions. Those positions are blanked, and the last matched position receives the
            ' joined name. For example, {"600","A","B"} with "A+B" becomes {"600","","A_B"}. If
            ' any value is missing, the dimensions stay as they were.
            For Each c As String In rscCombinaciones.Split("|")
                ' The work is done on a copy, so a partial match leaves dimensions untouched.
                pedidoFiltrado = dimensiones.Clone()
                traz = c.Split("+")
                For Each letra As String In traz
                    ixAux = Array.IndexOf(dimensiones, letra)
                    If Not ixAux < 0 Then
                        pedidoFiltrado(ixAux) = ""
                    Else
                        pedidoFiltrado = Nothing
                        Exit For
                    End If
                Next
                If pedidoFiltrado IsNot Nothing Then pedidoFiltrado(ixAux) = c.Replace("+", "_") : dimensiones = pedidoFiltrado
            Next

            ' Pads the array to IxTrzMax+1 elements so that placeholders {0} to {IxTrzMax} never
            ' run past it; for example, 3 dimensions with IxTrzMax 5 give 6 elements, and the new
            ' slots format as empty.
            If dimensiones.Length <= rscIxTrzMax Then ReDim Preserve dimensiones(rscIxTrzMax)
            _text = String.Format(rscLiteral, dimensiones)

            macro = String.Format(rscTrazado, dimensiones)

            Dim trazosIncompletos As Boolean
            Dim valor_trazo As String
            Dim literales As String = ""
            ' Expands the macro. Each trace name is looked up as "_name". A value starting with '
            ' is a caption fragment; any other value is further trace names, which are put in
            ' front of the macro. The loop repeats while a pass adds something.
            Do
                trazosIncompletos = True
                ' Fragments are reset so that only those from the final pass are kept, when the
                ' macro has stopped growing.
                literales = ""

                Dim trazos() As String = macro.Replace("/", "_").Split(" ")
                For Each trazo As String In trazos
                    valor_trazo = rm.GetString("_" & trazo)
                    If valor_trazo IsNot Nothing Then
                        If valor_trazo.StartsWith("'") Then 'Almacena literal
                            valor_trazo = String.Format(valor_trazo.Substring(1), dimensiones)
                            ' After formatting, "¡expr!" holds simple arithmetic that is replaced
                            ' by its result; for example, "¡600/2!" becomes "300".
                            If valor_trazo.Contains("¡") Then
                                Dim pat As String = "¡(.*?)!"
                                Dim r As Text.RegularExpressions.Regex = New Text.RegularExpressions.Regex(pat)
                                For Each m As Text.RegularExpressions.Match In r.Matches(valor_trazo)
                                    Dim c = m.Groups(1).Value
                                    c = EvaluateBasic(c)
                                    valor_trazo = valor_trazo.Replace(m.Groups(0).Value, c)
                                Next
                            End If
                            literales &= valor_trazo & "|"
                        Else
                            valor_trazo &= " "
                            ' Contains tests for a substring, so an expansion already present
                            ' anywhere in the macro is not added again; this is what ends the
                            ' loop.
                            If Not macro.Contains(valor_trazo) Then
                                macro = valor_trazo & macro
                                trazosIncompletos = False
                            End If
                        End If
                    End If
                Next
            Loop While Not trazosIncompletos 'bien, pruebo otra vez hasta que ya no se añada ningún trazo incompleto
            ' Fragments are appended to the caption, each followed by "|", and pintaGx draws them
            ' as separate lines.
            _text &= literales
            _macro = macro
            Call pintaGx(PictureBox1, _macro)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Evaluates one binary operation. The first +, -, * or / found after position 0 splits expr,
    ''' and the two sides are parsed with CDbl; for example, "12*3" gives "36". Parsing and the
    ''' result follow the current culture, and a third operand is ignored.
    ''' </summary>
    Private Function EvaluateBasic(ByVal expr As String) As String
        Dim result As String = ""
        Dim ixOperator As Integer
        ixOperator = CStr(expr).IndexOfAny("+-*/".ToCharArray())
        ' An operator found at position 0, as in a leading minus sign, or no operator at all,
        ' returns "".
        If ixOperator > 0 Then
            Dim par() As String = expr.Split(CStr(expr(ixOperator)))
            Select Case CStr(expr(ixOperator))
                Case "+"
                    result = (CDbl(par(0)) + CDbl(par(1))).ToString()
                Case "-"
                    result = (CDbl(par(0)) - CDbl(par(1))).ToString()
                Case "*"
                    result = (CDbl(par(0)) * CDbl(par(1))).ToString()
                Case "/"
                    result = (CDbl(par(0)) / CDbl(par(1))).ToString()
            End Select
        End If
        Return result
    End Function
    Private Sub pintaGx(ByVal PBx As PictureBox, ByVal macro As String, Optional ByVal modelo As String = "")
        '----------------------------------------------------
        'PROCEDIMIENTO pinta un macro de sentencias grafsualbas 
        'sobre un picturebox
        '----------------------------------------------------

        If Not modelo = "" AndAlso Not modelo = _modelo Then
            Try
                rm = Nothing
                Inicialización()
            Catch
                _modelo = ""
            End Try
            _modelo = modelo
        End If

        With PBx
            ' The bitmap matches the parent size, and each layer is stretched to fill it.
            Dim w = .Parent.Width, h = .Parent.Height
            ' The previous image is disposed before it is replaced, freeing its resources.
            If Not .Image Is Nothing Then .Image.Dispose()
            .Image = New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(.Image)

            g.Clear(Color.White)
            If Not rm Is Nothing Then
                If Not macro Is Nothing Then
                    ' The trailing space and the "_" substitutions let the " name " test match
                    ' whole trace names, including merged ones such as "A_B".
                    macro = macro.Replace("/", "_") & " "
                    macro = macro.Replace("+", "_")
                    For Each elem As String In rscOrdenPintado
                        ' Layers follow the OrdenPintado order, not the macro order, and each one
                        ' is drawn at most once.
                        If (" " & macro).Contains(" " & elem & " ") Then
                            Dim bm As Bitmap = rm.GetObject(elem)
                            ' The top-left pixel colour is taken as background and made
                            ' transparent, so the layers overlay each other.
                            bm.MakeTransparent(bm.GetPixel(0, 0))
                            g.DrawImage(bm, New RectangleF(0, 0, w, h))
                            bm.Dispose()
                        End If
                    Next
                    ' The caption is drawn at (10, 40), with each "|" turned into a new line.
                    If _text IsNot Nothing Then g.DrawString(_text.Replace("|", ControlChars.NewLine), Font, Brushes.Black, 10, 40)
                End If
            End If
            End Using
        End With
    End Sub

End Class
