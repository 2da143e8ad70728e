''' <summary>
''' Base form that sizes its title bar, prints captured images, filters table views and fills list
''' controls. The tamano setter stores a title height and font, and frm_Paint applies them to
''' pnTitulo and miTitulo. Each Print_ method fills cuadroImage and cuadroImagebis, shows a
''' PrintDialog on the shared miPrinter and calls Print. Print then raises me_PrintPage, which reads
''' those two fields, so they must be set before printing. The shared IniCombo overloads turn
''' strings into comun.cmbItems and end in one binding routine.
''' </summary>
Public Class frmBaseA
    'PROTECTED
    Protected miTamano As tamano = tamano.m
    Protected miGrosorTitulo As Int32 = 32
    Protected miLetraTitulo As Font = New Font("Tahoma", 14, FontStyle.Bold)
    Public Property tamano() As tamano
        Get
            Return miTamano
        End Get
        Set(ByVal value As tamano)
            miTamano = value
            ' Only the fields change here; they reach the controls on the next Paint. For example,
            ' tamano.l gives a 36 pixel bar with a 16 point font. tamano.no sets the height to 0
            ' and keeps the font that was set before.
            Select Case miTamano
                Case tamano.no : miGrosorTitulo = 0  'NINGUNO
                Case tamano.xs : miGrosorTitulo = 24 : miLetraTitulo = New Font("Tahoma", 10, FontStyle.Bold) 'MUY PEQUEÑO
                Case tamano.s : miGrosorTitulo = 28 : miLetraTitulo = New Font("Tahoma", 12, FontStyle.Bold) 'PEQUEÑO
                Case tamano.m : miGrosorTitulo = 32 : miLetraTitulo = New Font("Tahoma", 14, FontStyle.Bold) 'MEDIO
                Case tamano.l : miGrosorTitulo = 36 : miLetraTitulo = New Font("Tahoma", 16, FontStyle.Bold) 'GRANDE
                Case tamano.xl : miGrosorTitulo = 40 : miLetraTitulo = New Font("Tahoma", 18, FontStyle.Bold) 'MUY GRANDE
            End Select
        End Set
    End Property
    Private Sub me_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles miPrinter.PrintPage
        ' Both images go on one page, because HasMorePages is never set. The second image starts
        ' 30 pixels below the bottom of the first: a first image 500 pixels high puts the second
        ' at y = 530.
        e.Graphics.DrawImage(cuadroImage, 0, 0)
        If Not IsNothing(cuadroImagebis) Then
            e.Graphics.DrawImage(cuadroImagebis, 0, cuadroImage.Height + 30)
        End If
    End Sub

    Public Sub Print_Form(Optional ByVal apasiado As Boolean = False)

        cuadroImage = CaptureScreen()
        ' Clearing the second image stops a bitmap from an earlier two-image print from appearing
        ' on this page.
        cuadroImagebis = Nothing
        Dim dg As New PrintDialog
        dg.Document = miPrinter
        Dim ps As DialogResult = dg.ShowDialog
        ' Landscape is set after the dialog closes, whatever the result, and before Print, so it
        ' is the value the page uses.
        miPrinter.DefaultPageSettings.Landscape = apasiado
        If ps = Windows.Forms.DialogResult.OK Then
            miPrinter.Print()
        End If

    End Sub
    Public Sub Print_Cuadro(ByVal sender As Object, Optional ByVal apasiado As Boolean = False)

        ' The control passed as sender is handed to CaptureCuadro to get the image that is
        ' printed.
        cuadroImage = CaptureCuadro(sender)
        cuadroImagebis = Nothing
        Dim dg As New PrintDialog
        dg.Document = miPrinter
        Dim ps As DialogResult = dg.ShowDialog
        miPrinter.DefaultPageSettings.Landscape = apasiado
        If ps = Windows.Forms.DialogResult.OK Then
            miPrinter.Print()
        End If

    End Sub

    ''' <summary>
    ''' This overload prints two given bitmaps stacked on one page; if senderbis is Nothing, only
    ''' the first is drawn.
    ''' </summary>
    Public Sub Print_Cuadro(ByVal sender As Bitmap, ByVal senderbis As Bitmap, Optional ByVal apasiado As Boolean = False)
        cuadroImage = sender
        cuadroImagebis = senderbis
        Dim dg As New PrintDialog
        dg.Document = miPrinter
        Dim ps As DialogResult = dg.ShowDialog
        miPrinter.DefaultPageSettings.Landscape = apasiado
        If ps = Windows.Forms.DialogResult.OK Then
            miPrinter.Print()
        End If
    End Sub
    Protected cuadroImage As Bitmap
    Protected cuadroImagebis As Bitmap
    Private Sub frmBaseA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' On a screen whose working area is under 675 pixels high, the form shrinks to 505 pixels.
        If My.Computer.Screen.WorkingArea.Height < 675 Then Me.Height = 505
        If Not IsNothing(Me.ParentForm) Then
            Me.StartPosition = FormStartPosition.Manual
            ' This centres the form in its parent's client area: a client 1000 wide and a form 600
            ' wide give x = 200.
            Me.Location = New Point(CInt((Me.Parent.ClientSize.Width - Me.Width) / 2), CInt((Me.Parent.ClientSize.Height - Me.Height) / 2))
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        miTitulo.Font = miLetraTitulo
        pnTitulo.Height = miGrosorTitulo
    End Sub

    Private Sub belvovia_Click(sender As Object, e As EventArgs)
        Process.Start("https://belvovia.example")
    End Sub

    ''' <summary>
    ''' Returns True only when the filter keeps at least one row. An empty filter returns False and
    ''' leaves the view alone. A filter that matches nothing is cleared, so the view shows every row
    ''' again.
    ''' </summary>
    Public Function rFiltro(filtro As String, ByRef dt As DataTable) As Boolean
        If filtro = "" Then
            Return False
        Else
            dt.DefaultView.RowFilter = filtro
            If dt.DefaultView.Count < 1 Then
                dt.DefaultView.RowFilter = ""
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Binds using Text for display and ID for the value. With no default, the first item is
    ''' selected. A default that throws on assignment also falls back to the first item. Any other
    ''' exception, such as selecting index 0 of an empty list, returns Nothing.
    ''' </summary>
    Public Shared Function IniCombo(ByVal cmb As ComboBox, ByVal valores As List(Of comun.cmbItems), Optional defaultvalue As String = "") As ComboBox
        Try
            cmb.DisplayMember = "Text"
            cmb.ValueMember = "ID"
            cmb.DataSource = valores

            If defaultvalue = "" Then
                cmb.SelectedIndex = 0
            Else
                Try
                    cmb.SelectedValue = defaultvalue
                Catch ex As Exception
                    cmb.SelectedIndex = 0
                End Try
            End If

            Return cmb
        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    Public Shared Function IniCombo(ByVal cmb As CheckedListBox, ByVal valores As List(Of comun.cmbItems), Optional defaultvalue As String = "") As CheckedListBox
        Try
            cmb.DataSource = valores
            cmb.DisplayMember = "Text"
            cmb.ValueMember = "ID"

            ' Without a default, nothing is checked. With one, that value is selected and the
            ' resulting index is checked.
            If Not defaultvalue = "" Then
                cmb.SelectedValue = defaultvalue
                cmb.SetItemChecked(cmb.SelectedIndex, True)
            End If
            Return cmb
        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    ''' <summary>
    ''' inicializa con el string de valores separado por un spacio a no ser que se especifique, si por defecto queremos que salga el primer valor dejar vacio, si no queremos que aparezca por defecto que ponga ese valor el establecido
    '''  frmBaseA.IniCombo(Me.cmbOpcion, "1.-Uno 2.-Dos 3.-Tres")
    ''' </summary>
    Public Shared Function IniCombo(ByVal cmb As ComboBox, ByVal valores As String, Optional sep As String = " ", Optional defaultvalue As String = "") As ComboBox
        Try
            'DIVIDIMOS LOS VALORES POR EL SEP
            Dim lista As New List(Of comun.cmbItems)
            ' CChar keeps only the first character of sep. For example, "1.-Uno 2.-Dos" with the
            ' default space gives two items, each built with an empty second argument.
            For Each valor As String In valores.Split(CChar(sep))
                lista.Add(New comun.cmbItems(valor, ""))
            Next

            Return IniCombo(cmb, lista, defaultvalue)
        Catch ex As Exception
            Return Nothing
        End Try


    End Function

    Public Shared Function IniCombo(ByVal cmb As ComboBox, ByVal valores As List(Of String), Optional defaultvalue As String = "") As ComboBox
        Try

            'pasamos a formato objeto
            Dim lista As New List(Of comun.cmbItems)
            For Each valor As String In valores
                lista.Add(New comun.cmbItems(valor, ""))
            Next

            ' Both string overloads end in the list overload, so they share its default and error
            ' handling.
            Return IniCombo(cmb, lista, defaultvalue)
        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    Public Shared Function ExistMatch(ByVal item As comun.cmbItems, ByVal searchArg As String) As Boolean
        ' True only when the item's ID equals searchArg, which lets this method serve as a search
        ' predicate.
        Return If(item.ID.Equals(searchArg), True, False)
    End Function

End Class
