' Base form for the product's screens. Its Load hooks KeyDown of input controls to the overridable
' control_Enter; after every Load handler it grows labels and buttons too short to draw their
' text, and under Mono it forwards toolbar overflow clicks. Captions, grid headers and tooltips
' are translated by finding each control's name in a DataTable keyed by name, with "texto" and
' "ttip" columns and "[*]" marking a line break; traTex reads the shared textosTB. Caught
' exceptions are wrapped in the single objError and shown by msgError through clsAvisoNw.miAviso.
' Reflection finds control fields by name for hiding and tab order.
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Model

''' <summary>
''' Handler signature for a grid cell-formatting event, carrying the sender and a
''' DataGridFormatCellEventArgs.
''' </summary>
Public Delegate Sub FormatCellEventHandler(sender As Object, e As DataGridFormatCellEventArgs)

''' <summary>
''' Screens inherit this form, so its Load handler runs inside MyBase.OnLoad together with theirs,
''' and the label and button growth runs after all of them.
''' </summary>
Public Class superFrm
    Inherits Form


    ''' <summary>
    ''' Shared by every form; holds "DE" until some code assigns another language code.
    ''' </summary>
    Public Shared idioma As String = "DE"

    ''' <summary>
    ''' One error object per form, reused by every generic Catch below: each one overwrites MsgAnexo
    ''' and Excepcion before handing it to msgError, so it carries only the latest failure.
    ''' </summary>
    Protected objError As New datos.Excepcion.clsError

    Public coloroscuro As New Color
    Public local As String
    Public Shared disco As String
    ''' <summary>
    ''' The machine-wide application data folder plus the product's own subfolder, with no trailing
    ''' separator.
    ''' </summary>
    Public pathDatos As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\belvovia-luft"
    ''' <summary>
    ''' Built from pathDatos, which must stay declared above it: instance initializers run in
    ''' declaration order, and a pathDatos declared later would still be Nothing here.
    ''' </summary>
    Public rutaTemp As String = pathDatos & "\temp\"


    ''' <summary>
    ''' Shared text table that traTex looks codes up in; it must be filled before traTex is called,
    ''' or IdiomaObj's generic Catch reports the failure and returns an empty text.
    ''' </summary>
    Public Shared textosTB As DataTable
    Public Shared erroresTB As DataTable
    Public Shared dtLimites As DataTable

    Public Shared dtIdiomasFRM As DataTable

    ''' <summary>
    ''' Two line breaks, for separating paragraphs within one message.
    ''' </summary>
    Public Const dSalto As String = vbCrLf & vbCrLf

    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Long


    ''' <summary>
    ''' Folder beside the executable where CargaAyuda looks for help files; it ends in a separator
    ''' so a bare file name can be appended.
    ''' </summary>
    Public Shared rutaGaleria As String = Application.StartupPath & "\galery\"
    ''' <summary>
    ''' The product version with "(Probe)" appended, computed once when the class is first used.
    ''' </summary>
    Public Shared version As String = Application.ProductVersion & "(Probe)"
    Public Shared withBIM As Boolean = False

    Public Shared withBIMLinear As Boolean = False
    Public Shared withBIMTrimble As Boolean = False

    Public Sub New()
        ' Runs after the field initializers, so pathDatos already has its value here.
        local = pathDatos & "\xFile.skc"
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Handles the Load event, which MyBase.OnLoad raises from the OnLoad override below, so this
    ''' runs before muestraEtiquetas and pasaDesborde.
    ''' </summary>
    Private Sub clsFormulario_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Adds handlers each time it runs; calling revMisControles again on the same controls
            ' would make control_Enter fire twice per key.
            revMisControles(Me)
            ' ParentForm is set only when this form is hosted inside another form; a top-level
            ' form keeps its own start position.
            If Not IsNothing(ParentForm) Then
                StartPosition = FormStartPosition.Manual
                Location = New Point(Location.X + (Width - Width) / 2, Location.Y + (Height - Height) / 2)
            End If

        Catch ex As datos.Excepcion.clsError
            ' A clsError goes to msgError directly; any other exception is wrapped in objError
            ' with the section tag "Proyecto".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Proyecto"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Under Mono a label whose inside is no taller than its font's line shows no text at all
    ''' (Windows shows it clipped): once every Load handler has run, such labels grow until their
    ''' inside is one pixel past the line. Thinner ones (colour bars) are no text line and stay.
    ''' A button's caption Mono draws only inside the button less 4 pixels a side, and not at all
    ''' where its line is higher than that: such buttons grow to their line plus 8 pixels.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        muestraEtiquetas(Me)
        ' The type Mono.Runtime exists only under Mono, so on .NET this lookup yields Nothing and
        ' the overflow forwarding is skipped; the label and button growth above runs on every
        ' runtime.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then pasaDesborde(Me)
    End Sub
    ''' <summary>
    ''' Under Mono a click on a toolbar item that lies in the toolbar's overflow raises ItemClicked
    ''' on the overflow's drop-down alone (Windows raises it on the toolbar too): it is handed on to
    ''' the toolbar, whose ItemClicked the screens handle.
    ''' </summary>
    Private Shared Sub pasaDesborde(c As Control)
        ' Walks every control depth-first, so toolbars nested in panels or tab pages are found; a
        ' toolbar added after Load is not hooked.
        For Each h As Control In c.Controls
            Dim ts As ToolStrip = TryCast(h, ToolStrip)
            ' OnItemClicked is protected, hence the reflection call; invoking it on the toolbar
            ' with the drop-down's own event arguments raises the toolbar's ItemClicked for the
            ' same item.
            If ts IsNot Nothing Then AddHandler ts.OverflowButton.DropDown.ItemClicked, Sub(s, ev) GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ts, {ev})
            pasaDesborde(h)
        Next
    End Sub
    Private Shared Sub muestraEtiquetas(c As Control)
        For Each h As Control In c.Controls
            ' Example: with Font.Height 15 and an inside height of 13, 13 > 7 and 13 <= 15, so
            ' Height grows by 15 + 1 - 13 = 3 and the inside becomes 16. An inside of 6 (not over
            ' 7) counts as a bar and stays; AutoSize labels size themselves and are skipped.
            If TypeOf h Is Label AndAlso Not h.AutoSize AndAlso h.ClientSize.Height > h.Font.Height \ 2 AndAlso h.ClientSize.Height <= h.Font.Height Then h.Height += h.Font.Height + 1 - h.ClientSize.Height
            If TypeOf h Is Button AndAlso Not h.AutoSize AndAlso h.Text <> "" Then
                ' Example: a caption measuring 15 high gives alto 23; a button 20 high (over 11,
                ' under 23) becomes 23, while one 10 high stays. Buttons with no text, or with
                ' AutoSize, are left alone.
                Dim alto As Integer = TextRenderer.MeasureText(h.Text, h.Font).Height + 8
                If h.Height > alto \ 2 AndAlso h.Height < alto Then h.Height = alto
            End If
            ' Recurses into every child, so labels and buttons inside panels, tab pages and group
            ' boxes are adjusted too.
            muestraEtiquetas(h)
        Next
    End Sub

    ''' <summary>
    ''' Sets Enabled on the controls of frm and its nested containers. With tipos empty, a fixed
    ''' list of input types is switched; otherwise a control is switched when its type name appears
    ''' anywhere in tipos.
    ''' </summary>
    Protected Sub revisarControl(frm As Control, activo As Boolean, Optional tipos As String = "")
        For Each h As Control In frm.Controls

            ' Containers are only walked, not switched, unless tipos names them; a
            ' SplitContainer's two SplitterPanels are Panels, so its contents are reached through
            ' the Panel case.
            If TypeOf h Is TabControl Or TypeOf h Is Panel Or TypeOf h Is TabPage Or TypeOf h Is GroupBox Or TypeOf h Is SplitContainer Then
                revisarControl(h, activo, tipos)
            End If

            If tipos <> "" Then
                ' Example: tipos "Button,ComboBox" switches Buttons and ComboBoxes. Because the
                ' match is on a substring, tipos "MaskedTextBox" also switches plain TextBoxes.
                ' The runtime class name is what gets compared, so a BelvoviaTextBox is not
                ' matched by "TextBox".
                Dim tApp As String = TypeName(h) & "*"
                Dim tSapp As String = "*" & TypeName(h) & "*"
                If tipos Like tSapp Then
                    h.Enabled = activo
                ElseIf tipos Like tApp Then
                    h.Enabled = activo
                End If
            Else
                ' TypeOf also accepts subclasses, so a BelvoviaTextBox or CheckedListBox falls
                ' under TextBox or ListBox here; labels are never switched.
                If TypeOf h Is TextBox Then
                    h.Enabled = activo
                ElseIf TypeOf h Is mCaja Then
                    h.Enabled = activo
                ElseIf TypeOf h Is RadioButton Then
                    h.Enabled = activo
                ElseIf TypeOf h Is CheckBox Then
                    h.Enabled = activo
                ElseIf TypeOf h Is DataGrid Then
                    h.Enabled = activo
                ElseIf TypeOf h Is Button Then
                    h.Enabled = activo
                ElseIf TypeOf h Is ComboBox Then
                    h.Enabled = activo
                ElseIf TypeOf h Is ListBox Then
                    h.Enabled = activo
                ElseIf TypeOf h Is ToolBar Then
                    h.Enabled = activo
                ElseIf TypeOf h Is DateTimePicker Then
                    h.Enabled = activo
                ElseIf TypeOf h Is PictureBox Then
                    h.Enabled = activo
                ElseIf TypeOf h Is TrackBar Then
                    h.Enabled = activo
                ElseIf TypeOf h Is DataGridView Then
                    h.Enabled = activo
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Hooks KeyDown on the input controls of frm and of its nested containers, including
    ''' miPanelTitulo and miPanelRayas, so one override of control_Enter receives keys from all of
    ''' them.
    ''' </summary>
    Public Sub revMisControles(frm As Control)
        For Each Me1 As Control In frm.Controls
            If TypeOf Me1 Is TabControl Or TypeOf Me1 Is Panel Or TypeOf Me1 Is TabPage Or TypeOf Me1 Is GroupBox Or TypeOf Me1 Is miPanelTitulo Or TypeOf Me1 Is miPanelRayas Or TypeOf Me1 Is SplitContainer Then
                revMisControles(Me1)
            End If
            If TypeOf Me1 Is TextBox Then
                AddHandler Me1.KeyDown, AddressOf control_Enter
            ElseIf TypeOf Me1 Is mCaja Then
                AddHandler Me1.KeyDown, AddressOf control_Enter
            ElseIf TypeOf Me1 Is RadioButton Then
                AddHandler Me1.KeyDown, AddressOf control_Enter
            ElseIf TypeOf Me1 Is CheckBox Then
                AddHandler Me1.KeyDown, AddressOf control_Enter
            ElseIf TypeOf Me1 Is ComboBox Then
                AddHandler Me1.KeyDown, AddressOf control_Enter
            ElseIf TypeOf Me1 Is CheckedListBox Then
                ' CheckedListBox is hooked here, while a plain ListBox is not.
                AddHandler Me1.KeyDown, AddressOf control_Enter
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empty here; a screen overrides it to react to KeyDown in any control hooked by
    ''' revMisControles, and AddressOf on an overridable method calls the override.
    ''' </summary>
    Public Overridable Sub control_Enter(sender As Object, e As KeyEventArgs)
    End Sub
    ''' <summary>
    ''' With a non-zero numero, the message is Descripcion followed directly by the number, then the
    ''' exception's message and stack trace when one is attached; for example, Descripcion "Error "
    ''' and numero 7 give "Error 7". With numero 0 only Excepcion.Message is shown, so Excepcion
    ''' must be set.
    ''' </summary>
    Public Sub msgError(err As datos.Excepcion.clsError)
        Dim cadenaError As String = ""
        If Not err.numero = 0 Then
            cadenaError = cadenaError & err.Descripcion & err.numero & vbCrLf
            If Not err.Excepcion Is Nothing Then cadenaError = cadenaError & err.Excepcion.Message & vbCrLf & err.Excepcion.StackTrace & vbCrLf
        Else
            cadenaError = cadenaError & err.Excepcion.Message
        End If
        ' Shown with an empty title, and with tipo and cartel both 0, as the string overload below
        ' also does.
        clsAvisoNw.miAviso(cadenaError, "", 0, 0, Nothing)
    End Sub
    Public Sub msgError(texto As String)
        clsAvisoNw.miAviso(texto, "", 0, 0, Nothing)
    End Sub
    ''' <summary>
    ''' Unlike the other two overloads, this one passes the title, tipo and cartel through and
    ''' returns miAviso's DialogResult, so a caller can branch on the user's answer.
    ''' </summary>
    Public Function msgError(mensaje As String, titulo As String, Optional tipo As Integer = 0, Optional cartel As Integer = 0) As DialogResult
        Return clsAvisoNw.miAviso(mensaje, titulo, tipo, cartel, Nothing)
    End Function
    ''' <summary>
    ''' Translates frm's controls from tablaOBJ, recursing through containers; a control whose
    ''' lookup gives no non-empty text keeps its current caption.
    ''' </summary>
    Public Sub revisaIdioma(frm As Control, tablaOBJ As DataTable)
        Try
            For Each h As Control In frm.Controls

                If TypeOf h Is SplitterPanel Or TypeOf h Is TabControl Or TypeOf h Is Panel Or TypeOf h Is TabPage Or TypeOf h Is GroupBox Then
                    ' A container with a Tag (the caption of its button in the panel switcher)
                    ' takes the text looked up by its Name, not by the old Tag; with no text for
                    ' it, it keeps its Tag, as the other controls keep theirs.
                    If h.Tag <> "" Then
                        Dim texto As String = IdiomaObj(h.Name, tablaOBJ).Trim()
                        If texto <> "" Then h.Tag = texto
                    End If
                    ' After recursing, a TabPage or GroupBox still reaches the final Else below,
                    ' so its caption is translated by its Name too.
                    revisaIdioma(h, tablaOBJ)
                End If
                If TypeOf h Is SplitContainer Then
                    ' A SplitContainer is walked through its two panels, and its own Text is left
                    ' unchanged.
                    revisaIdioma(DirectCast(h, SplitContainer).Panel1, tablaOBJ)
                    revisaIdioma(DirectCast(h, SplitContainer).Panel2, tablaOBJ)
                Else
                    If TypeOf h Is ToolBar Then
                        ' ToolBarButtons are keyed by their Tag, and only their tooltip is
                        ' translated, not their Text.
                        For Each botenazo As ToolBarButton In DirectCast(h, ToolBar).Buttons
                            Dim texto As String = IdiomaObj(botenazo.Tag, tablaOBJ).Trim()
                            If texto <> "" Then botenazo.ToolTipText = texto
                        Next
                    ElseIf (TypeOf h Is ToolStrip) Then
                        For Each botenazo As ToolStripItem In DirectCast(h, ToolStrip).Items
                            If TypeOf botenazo Is ToolStripButton Then
                                ' Only ToolStripButtons are translated, keyed by Tag, or by Name
                                ' when Tag is empty; other item kinds such as labels, drop-downs
                                ' and separators keep their texts.
                                Dim texto As String = IdiomaObj(If(botenazo.Tag = "", botenazo.Name, botenazo.Tag), tablaOBJ).Trim()
                                If texto <> "" Then botenazo.ToolTipText = texto
                            End If
                        Next
                    ElseIf (TypeOf h Is DataGrid AndAlso DirectCast(h, DataGrid).TableStyles.Count > 0) Then
                        ' Only the first table style's columns are translated, keyed by
                        ' MappingName. Each column style must be a DataGridTextBoxColumn; another
                        ' kind throws InvalidCastException, and the outer Catch ends the pass for
                        ' the remaining controls.
                        For Each columna As DataGridTextBoxColumn In DirectCast(h, DataGrid).TableStyles(0).GridColumnStyles
                            Dim texto As String = IdiomaObj(columna.MappingName, tablaOBJ).Trim()
                            If texto <> "" Then columna.HeaderText = texto
                        Next
                    ElseIf (TypeOf h Is DataGridView AndAlso DirectCast(h, DataGridView).ColumnCount > 0) Then
                        ' DataGridView columns are keyed by column Name, and every column must be
                        ' a DataGridViewTextBoxColumn for the same reason.
                        For Each columna As DataGridViewTextBoxColumn In DirectCast(h, DataGridView).Columns

                            Dim texto As String = IdiomaObj(columna.Name, tablaOBJ).Trim()
                            If texto <> "" Then columna.HeaderText = texto
                        Next

                    ElseIf (TypeOf h Is miBoton) Then
                        Dim texto As String = IdiomaObj(h.Name, tablaOBJ).Trim()
                        If (texto <> "") Then DirectCast(h, miBoton).ToolTipText = texto
                    ElseIf (TypeOf h Is miPanelTitulo) Then
                        Dim texto As String = IdiomaObj(h.Name, tablaOBJ).Trim()
                        If (texto <> "") Then DirectCast(h, miPanelTitulo).titulo = texto
                    Else
                        ' Every other control, containers included, gets its Text from the row for
                        ' its Name.
                        Dim texto As String = IdiomaObj(h.Name, tablaOBJ).Trim()
                        If (texto <> "") Then h.Text = texto
                    End If
                End If
            Next
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Proyecto"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Function IdiomaObj(nombreOBJ As String, tablaOBJ As DataTable) As String
        Try
            Dim cad As String = ""
            Dim rowTXT As DataRow
            ' Rows.Find searches the table's primary key, which must hold the control names; a
            ' table without one throws, and the generic Catch reports it and returns an empty
            ' text.
            rowTXT = tablaOBJ.Rows.Find(nombreOBJ.Trim())
            If Not rowTXT Is Nothing Then
                If Not IsDBNull(rowTXT("texto")) Then
                    cad = rowTXT("texto").ToString()
                End If
            End If
            ' Example: a stored "Save[*]all" comes back as "Save", a line break, then "all"; a
            ' missing row or a DBNull yields an empty string.
            cad = cad.Replace("[*]", vbNewLine)
            Return cad
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return ""
        Catch ex As Exception
            objError.MsgAnexo = "Proyecto"
            objError.Excepcion = ex
            msgError(objError)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Sets the ttForm tooltip of each control in frm and its containers from the "ttip" column; a
    ''' control with no row gets an empty tip, replacing any set before.
    ''' </summary>
    Public Sub revisaTT(frm As Control, tablaOBJ As DataTable)
        Try
            For Each h As Control In frm.Controls
                If TypeOf h Is SplitterPanel Or TypeOf h Is TabControl Or TypeOf h Is Panel Or TypeOf h Is TabPage Or TypeOf h Is GroupBox Then
                    revisaTT(h, tablaOBJ)
                End If
                If TypeOf h Is SplitContainer Then
                    revisaTT(DirectCast(h, SplitContainer).Panel1, tablaOBJ)
                    revisaTT(DirectCast(h, SplitContainer).Panel2, tablaOBJ)
                End If
                ' Runs for containers too, after their children, so a panel or tab page can carry
                ' its own tip.
                ttForm.SetToolTip(h, IdiomaObjTT(h.Name, tablaOBJ).Trim())
            Next
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Works like IdiomaObj but reads "ttip"; the split-and-join loop turns each "[*]" into a line
    ''' break, so "Open[*]file" gives two lines and an empty entry gives an empty string.
    ''' </summary>
    Public Function IdiomaObjTT(nombreOBJ As String, tablaOBJ As DataTable) As String
        Try
            Dim cad As String = ""
            Dim rowTXT As DataRow
            rowTXT = tablaOBJ.Rows.Find(nombreOBJ.Trim())
            If Not rowTXT Is Nothing Then
                If Not IsDBNull(rowTXT("ttip")) Then
                    cad = rowTXT("ttip")
                End If
            End If
            Dim retCad As String = ""
            Dim arrayCad As String() = Split(cad, "[*]")

            For Each dato In arrayCad
                If Array.IndexOf(arrayCad, dato) < arrayCad.Length - 1 Then
                    retCad = retCad + dato + vbNewLine
                Else
                    retCad = retCad + dato
                End If
            Next
            cad = retCad
            Return cad
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return ""
        Catch ex As Exception
            objError.MsgAnexo = "Proyecto"
            objError.Excepcion = ex
            msgError(objError)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' IdiomaObj has already turned every "[*]" into a line break, so the split finds one part and
    ''' the text returns as IdiomaObj gave it, or empty when the code is missing.
    ''' </summary>
    Public Function SacaError(codigo As String, tablaOBJ As DataTable) As String
        Dim retCad As String = ""
        Dim arrayCad As String() = Split(IdiomaObj(codigo, tablaOBJ), "[*]")

        For Each dato In arrayCad
            If Array.IndexOf(arrayCad, dato) < arrayCad.Length - 1 Then
                retCad = retCad + dato + vbNewLine
            Else
                retCad = retCad + dato
            End If
        Next
        retCad = retCad
        Return retCad
    End Function

    ''' <summary>
    ''' Returns both texts raw, without turning "[*]" into line breaks; a missing row or a failure
    ''' still returns the new object with its properties untouched.
    ''' </summary>
    Public Function GetProgramaIdioma(nombreOBJ As String, tablaOBJ As DataTable) As ProgramaIdioma
        Dim obj As ProgramaIdioma = New ProgramaIdioma()
        Try
            Dim rowTXT As DataRow
            rowTXT = tablaOBJ.Rows.Find(nombreOBJ.Trim())
            If Not rowTXT Is Nothing Then
                If Not IsDBNull(rowTXT("texto")) Then
                    obj.Texto = rowTXT("texto").ToString()
                End If
                If Not IsDBNull(rowTXT("ttip")) Then
                    obj.Ttip = rowTXT("ttip").ToString()
                End If
            End If
            Return obj
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
            Return obj
        Catch ex As Exception
            objError.MsgAnexo = "Proyecto"
            objError.Excepcion = ex
            msgError(objError)
            Return obj
        End Try
    End Function
    Public Function GetObjectText(codigo As String, tablaOBJ As DataTable) As ProgramaIdioma
        ' The same lookup under another name; codigo is the row key.
        Return GetProgramaIdioma(codigo, tablaOBJ)
    End Function

    ''' <summary>
    ''' Looks for the file in rutaGaleria; when it exists, the form's help provider opens it as a
    ''' topic on F1, and when it does not, any earlier help setting stays.
    ''' </summary>
    Public Sub CargaAyuda(file As String)
        Try
            If IO.File.Exists(rutaGaleria & file.Trim()) Then
                hpForm.HelpNamespace = rutaGaleria & file.Trim()
                hpForm.SetHelpNavigator(Me, HelpNavigator.Topic)
            End If
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The same as SacaError, but always against the shared textosTB.
    ''' </summary>
    Public Function traTex(codigo As String) As String
        Dim retCad As String = ""
        Dim arrayCad As String() = Split(IdiomaObj(codigo, textosTB), "[*]")

        For Each dato In arrayCad
            If Array.IndexOf(arrayCad, dato) < arrayCad.Length - 1 Then
                retCad = retCad + dato + vbNewLine
            Else
                retCad = retCad + dato
            End If
        Next
        retCad = retCad
        Return retCad
    End Function
    ''' <summary>
    ''' Screen pixels are copied, so the form must be visible and uncovered to capture its own
    ''' image. The bitmap has the form's outer size, but only the client area is copied into its
    ''' top-left; the rest stays as the new bitmap left it.
    ''' </summary>
    Public Function CaptureScreen() As Bitmap
        Dim myGraphics As Graphics = Me.CreateGraphics()
        Dim s As Size = Me.Size
        Dim MemoryImage As New Bitmap(s.Width, s.Height, myGraphics)
        Dim myCache As Graphics = Graphics.FromImage(MemoryImage)
        ' CopyFromScreen copies the client area's pixels from the screen, as gdi32's BitBlt did;
        ' BitBlt exists only on Windows.
        myCache.CopyFromScreen(Me.PointToScreen(Point.Empty), Point.Empty, Me.ClientRectangle.Size)

        Return MemoryImage
    End Function

    ''' <summary>
    ''' Cuadro is untyped and late-bound, so any control works; its client area lands in a bitmap of
    ''' its outer size, as in CaptureScreen.
    ''' </summary>
    Public Function CaptureCuadro(ByVal Cuadro) As Bitmap
        Dim myGraphics As Graphics = Cuadro.CreateGraphics()
        Dim s As Size = Cuadro.Size
        Dim MemoryImage As New Bitmap(s.Width, s.Height, myGraphics)
        Dim myCache As Graphics = Graphics.FromImage(MemoryImage)
        myCache.CopyFromScreen(Cuadro.PointToScreen(Point.Empty), Point.Empty, Cuadro.ClientRectangle.Size)

        Return MemoryImage
    End Function

    Protected Function FormCtrlByName(nombre As String) As System.Windows.Forms.Control
        ' Searches the fields of the runtime type and then of its bases (a screen built on another
        ' screen holds its controls in the base), by name with a leading underscore and ignoring case.
        Dim tipo As Type = Me.GetType()
        Dim campo As Reflection.FieldInfo = Nothing
        Do While campo Is Nothing AndAlso tipo IsNot Nothing
            ' GetField does not return private fields declared in a base class, which is why the
            ' loop moves to BaseType until a field is found or the chain ends after Object.
            campo = tipo.GetField("_" & nombre, Reflection.BindingFlags.IgnoreCase Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            tipo = tipo.BaseType
        Loop
        ' Returns Nothing when no type in the chain has the field.
        If campo Is Nothing Then
            Return Nothing
        Else
            Return campo.GetValue(Me)
        End If
    End Function

    ''' <summary>
    ''' Each named control is shown and enabled when si is True, else hidden and disabled. A name
    ''' with no field makes FormCtrlByName return Nothing, so the assignment throws and later names
    ''' are left unprocessed.
    ''' </summary>
    Protected Sub saCam(campos() As String, si As Boolean)
        For Each campo In campos
            FormCtrlByName(campo).Visible = si
            FormCtrlByName(campo).Enabled = si
        Next
    End Sub
    ''' <summary>
    ''' Gives each named control the TabIndex of its position plus one. Empty names keep their slot,
    ''' so {"a", "", "b"} gives a = 1 and b = 3, and unknown names are passed over by the empty
    ''' Catch. TabIndex orders only among controls in the same parent.
    ''' </summary>
    Public Sub Tabulame(ByVal OrdenTabControles() As String)
        Dim NombreControlActivo As String = ""
        For I = 0 To OrdenTabControles.Length - 1
            NombreControlActivo = OrdenTabControles(I)
            Try
                If NombreControlActivo <> "" Then Me.FormCtrlByName(NombreControlActivo).TabIndex = I + 1
            Catch
            End Try
        Next
    End Sub
End Class

''' <summary>
''' Many names share each value, so ToString, or a value read back, may show any alias instead of
''' Dcha, Izq or Cen; Fecha (3) has no alias.
''' </summary>
Public Enum alin As Integer
    Dcha = 0
    Izq = 1
    Cen = 2
    Fecha = 3
    ' Other names that the product forms use for the same three alignments.
    derecha = Dcha : der = Dcha : right = Dcha : derech = Dcha : dcrn = Dcha : a_derecha = Dcha : cDer = Dcha
    ''' <summary>
    ''' Defecto maps to 0, the value an unset alin already holds, so the default alignment is right.
    ''' </summary>
    derROW = Dcha : de = Dcha : dcho = Dcha : d = Dcha : cdrc = Dcha : Defecto = Dcha
    izquierda = Izq : left = Izq : izda = Izq : izqROW = Izq : izdo = Izq : izqu = Izq : izqda = Izq
    izqui = Izq : i = Izq : iz = Izq
    centro = Cen : cnt = Cen : center = Cen : tdCenter = Cen : ce = Cen : centrado = Cen : cCen = Cen
    ctrROW = Cen : central = Cen : centrada = Cen : cdcn = Cen
End Enum

''' <summary>
''' Every alias folds into one of two values, so top, bottom, arriba and right all compare equal to
''' Vertical.
''' </summary>
Public Enum orientacion As Integer
    Horizontal = 0
    Vertical = 1
    ' Names the product forms use: a titled panel whose controls start right of the title band
    ' takes Vertical; the untitled striped panels take Horizontal.
    derecha = Vertical : izquierda = Vertical : der = Vertical : top = Vertical : centro = Vertical
    right = Vertical : izq = Vertical : pwderecha = Vertical : titulo_izquierda = Vertical
    bottom = Vertical : central = Vertical : dcha = Vertical : izy = Vertical : arriba = Vertical
    abajo = Horizontal : superior = Horizontal : solonormal = Horizontal : sincolores = Horizontal
    izx = Horizontal
End Enum

''' <summary>
''' Sizes are ordered from no (0) to xl (5); aliases exist only for no, xs and s, and the default
''' value 0 is no.
''' </summary>
Public Enum tamano As Integer
    no = 0
    xs = 1
    s = 2
    m = 3
    l = 4
    xl = 5
    ' Names the product forms use. Their titled panels leave room for the small band (s); the
    ' panels without a title, and the code that hides a panel's band, take no; the 24-pixel
    ' title bar of frmDocumentos is xs.
    mediano = s : grande = s : pequeño = s : medio = s : normal = s : media = s : med = s : ancho = s
    mini = s : dos = s : contenido = s : vertical = s : pequenio = s : chico = s : tamano2 = s
    grande_240px = s : amplio = s : free = s : mediana = s : corto = s : determinado = s : semi = s
    despleg = s : mitad = s : a = s : pwmedio = s : maximo = s : c = s : doblealtura = s
    cerradodoble = s : grandeMlayouts = s
    sma = xs : muypequeño = xs : peque = xs
    cero = no : sin = no : sinaltura = no : sin_cabecera = no : sin_especificar = no : sinrayas = no
    rayas = no : automatico = no : largo = no : maxi = no : adaptar = no : normales = no : titulo = no
    mas70 = no : min = no : delgado = no : pwminimo = no : pequeña = no : minimo = no : d = no
    cerrado = no : doble = no : pequeno = no
End Enum
