' Shows a file in the visorH browser control and reports the chosen path through the public
' elFilenuevo. If the form is built with a path, it only displays that file, with the search and
' save buttons disabled. If it is built without one, the load step opens a file picker straight
' away. Toolbar buttons search again, close and keep the last choice, or close and clear the
' choice.
Option Compare Text
Imports System.Windows.Forms
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Aplicacion.Elemento
Imports System.IO

Public Class frmProyectoRec
    Inherits belvovia.controles.frmBase
    Protected fileHtml As String
    Public elFilenuevo As String
    Protected idiomaForm As clsIdiomas
    ''' <summary>
    ''' This constructor chains to the parameterless one, so InitializeComponent runs before the
    ''' path is stored.
    ''' </summary>
    Public Sub New(ByVal fichero As String)
        Me.new()
        fileHtml = fichero
    End Sub
    Public Sub New()
        MyBase.New()
        ' An empty string means no file was given and none has been chosen yet.
        fileHtml = ""
        elFilenuevo = ""
        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        'Agregue cualquier inicialización después de la llamada a InitializeComponent()
    End Sub

    Private Sub frmVisorHtml_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            idiomaForm = New clsIdiomas(idioma, Me.Name)
            CargarIdiomas()

            If fileHtml.Trim <> "" Then
                btnBusca.Enabled = False
                btnGraba.Enabled = False
                visorH.Navigate(fileHtml)
            Else
                buscon()
            End If
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
        Catch exc As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exc
            msgError(objError)
        End Try
    End Sub
    Public Sub IniTbProSeek()
        AddHandler tbProSeek.ButtonClick, AddressOf tbProSeek_ButtonClick
    End Sub
    Protected Sub tbProSeek_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tbProSeek.ButtonClick
        Try
            ' Buttons are matched by their position in the Buttons collection; positions not
            ' listed, such as 2, do nothing.
            Select Case tbProSeek.Buttons.IndexOf(e.Button)
                Case 0
                    buscon()
                Case 1
                    Me.Close()
                Case 3
                    ' Clearing the path before closing tells the caller that nothing was chosen,
                    ' while index 1 closes and keeps the last path.
                    elFilenuevo = ""
                    Me.Close()
            End Select
        Catch excCat As clsError
            msgError(excCat)
        Catch exc As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exc
            msgError(objError)
        End Try
    End Sub
    Private Sub buscon()
        Dim filename As String
        Dim frm As New OpenFileDialog
        frm.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        frm.Filter = "Image files (*.Jpeg;*.Jpg;*.Gif|*.jpeg;*.jpg;*.gif|Text files (*.Txt;*.Rtf)|*.txt;*.rtf|Adobe Pdf (*.Pdf)|*.pdf|Microsoft Word (*.doc;*.docx)|*.doc;*.docx|Microsoft Excel (*.xls)|*.xls"
        ' FilterIndex counts from one, so the picker starts on the image filter.
        frm.FilterIndex = 1
        frm.RestoreDirectory = True

        ' A file is accepted only if the user confirms it and its name, without the folder, is
        ' under 100 characters; a 120-character name goes to the Else branch and leaves
        ' elFilenuevo unchanged.
        If frm.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso New FileInfo(frm.FileName).Name.Length < 100 Then
            filename = frm.FileName
            visorH.Navigate(filename)
            elFilenuevo = filename
            Me.Text = filename
        Else
            Me.Text = "Nothing"
        End If
    End Sub

End Class
