Option Compare Text

Imports belvovia.datos
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Xml.XPath
Imports System.Timers
Imports System.ComponentModel
Imports System.Windows.Forms
Imports belvovia.datos.Aplicacion
Imports belvovia.controles.clsAvisoNw

''' <summary>
''' Checks for updates when constructed: it downloads a remote index file, reads its bracketed
''' sections, compares the program version and each listed file against local copies, and reports
''' the result through miAviso.
''' </summary>
Public Class clsActualiza
    ''' <summary>
    ''' SwDFileOK is set by the DownloadFileCompleted handler to end the wait loop in Comprobar;
    ''' SwDFileKO marks a failed or cancelled download or a failed parse, and Comprobar turns it
    ''' into a WebException.
    ''' </summary>
    Private SwDFileKO As Boolean = False
    Private SwDFileOK As Boolean = False
    Private IDABelvovia As String = "IDABelvovia.txt"
    Private URIbase As String = "http://www.updates.example/(DownLoad)/ProbeVersion/"
    Private pathDatos As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\belvovia-luft"
    ''' <summary>
    ''' Local destination of the downloaded index; the Finally block of Comprobar deletes it on
    ''' every exit.
    ''' </summary>
    Private PathIDALocal As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\belvovia-luft\" & IDABelvovia
    Private PathLocal As String = Application.StartupPath & "\"
    Private WithEvents WC As New WebClient                             ' Instanciar un WebClient
    ''' <summary>
    ''' Holds the index record being examined; wVers, wDate, wSize and wName are cut from fixed
    ''' columns of each file line.
    ''' </summary>
    Protected Structure ArchivoEnCurso
        Dim wPath As String, wName As String
        Dim wSize As Long
        Dim wDate As DateTime
        Dim wVers As String
    End Structure
    Protected wFile As ArchivoEnCurso
    ''' <summary>
    ''' Totals are added to during Comprobar and never reset, so they start from zero only on the
    ''' first call on an instance.
    ''' </summary>
    Protected wTotalFiles As Long = 0
    Protected wTotalBytes As Long = 0
    ' Declarar Timer
    Private Const SL As String = vbCrLf
    Private Const DL As String = vbCrLf & vbCrLf
    ''' <summary>
    ''' Ticks every 100 ms; TimerFired counts myCounter down from 100 and stops the timer on
    ''' reaching zero, about ten seconds after start.
    ''' </summary>
    Private miTimer As New System.Timers.Timer(100)
    Private myCounter As Integer = 100
    Protected disco As String
    Protected Structure miProxy
        Dim server As String
        Dim port As String
        Dim user As String
        Dim pass As String
    End Structure
    Protected wProxy As miProxy
    Protected msj As Boolean = False
    ''' <summary>
    ''' Shared fields, so the language, program version and CDV value are common to all instances
    ''' and reflect the latest check.
    ''' </summary>
    Protected Shared elIdioma As String = ""
    Protected Shared bPrgVer As String = Application.ProductVersion
    Protected Shared bPrgCDV As String = ""
    ''' <summary>
    ''' Runs the whole check. It reports Comprobar's message, or "no updates" only when conMsj is
    ''' True, or a communications problem on WebException; other exception types are not caught
    ''' here.
    ''' </summary>
    Public Sub New(disco As String, idioma As String, Optional conMsj As Boolean = False)
        Me.disco = disco
        elIdioma = idioma
        Me.msj = conMsj
        AddHandler miTimer.Elapsed, AddressOf TimerFired
        wProxy = New miProxy
        If msj Then
            miAviso("Conecting with BELVOVIA update", "Update Software", 0, 0, Nothing)
        End If
        Try
            miTimer.Start()
            ' Comprobar returns Nothing when nothing is newer, so IsNullOrEmpty selects the "no
            ' updates" branch.
            Dim Avis As String = Comprobar()
            If Not String.IsNullOrEmpty(Avis) Then
                miAviso(Avis, "Update Software", 0, 0, Nothing)
            ElseIf msj Then
                miAviso("There is no updates available", "Update Software", 0, 0, Nothing)
            End If
        Catch e As System.Net.WebException
            If msj Then
                miAviso("Exists some problem of communications." & vbCrLf &
                        "Check your configuration.", "Update Software", 0, 0, Nothing)

            End If
        Finally
            Me.Finalize()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the localized message when the program version is older than the CDV value,
    ''' otherwise a file and byte summary when some listed file needs updating, otherwise Nothing.
    ''' </summary>
    Public Function Comprobar() As String
        Try
            wFile.wName = IDABelvovia
            wFile.wSize = 4096
            ' The proxy is applied only when the PROXY parameter is set; without a port, the
            ' server string alone is passed to WebProxy.
            If cargaproxy() Then
                Dim wp As New WebProxy
                If String.IsNullOrEmpty(wProxy.port) Then
                    wp = New WebProxy(wProxy.server)
                Else
                    wp = New WebProxy(wProxy.server, CInt(wProxy.port))
                End If
                If Not String.IsNullOrEmpty(wProxy.user) Then
                    wp.Credentials = New NetworkCredential(wProxy.user, wProxy.pass)
                End If
                WC.Proxy = wp
            End If

            ' The download is asynchronous; the loop below pumps messages with DoEvents so the
            ' completion event can run and set SwDFileOK while this method waits.
            WC.DownloadFileAsync(New Uri(URIbase & wFile.wName), PathIDALocal)
            SwDFileOK = False
            While Not (SwDFileOK)
                Application.DoEvents()
            End While
            If SwDFileKO Then
                Throw New System.Net.WebException
            End If

            Dim ListaLocal As New ArrayList
            Dim myCDV As String = ""
            Dim miSubLinea As String = ""
            Try
                Dim texto As String = ""

                ' Uses legacy file number 1; blank lines and lines starting with an apostrophe are
                ' skipped.
                FileOpen(1, PathIDALocal, OpenMode.Input)
                Do While Not EOF(1)
                    texto = LineInput(1)
                    If Not texto Is Nothing Then
                        If texto.Trim > "" Then
                            If Not texto.Trim.Substring(0, 1) = "'" Then
                                ' A line starting with "[" opens a section and becomes myCDV in
                                ' upper case. Lines under [MSG-xx] for the chosen language are
                                ' joined with CRLF into the message, and each line under [CDV]
                                ' overwrites bPrgCDV.
                                If texto.Substring(0, 1) = "[" Then
                                    myCDV = texto.Trim.ToUpper
                                Else
                                    If myCDV = "[MSG-" & elIdioma & "]" Then
                                        miSubLinea = miSubLinea & texto & SL
                                    End If
                                    If myCDV = "[CDV]" Then
                                        bPrgCDV = texto.Trim
                                    End If
                                End If
                                ' Lines of unknown sections, including their own header lines, go
                                ' to ListaLocal for the second pass. Before any header, myCDV is
                                ' empty and IndexOf("") returns 0, so those lines are not kept.
                                If "[INICIO][MSG-DE][MSG-EN][MSG-ES][MSG-FR][CDV][FIN]".IndexOf(myCDV) = -1 Then
                                    ListaLocal.Add(texto)
                                End If
                            End If
                        End If
                    End If
                Loop
            Catch Ex As Exception
                SwDFileKO = True
            Finally
                FileClose(1)
                Application.DoEvents()
            End Try
            If SwDFileKO Then
                Throw New System.Net.WebException
            End If

            Dim vPrg As Version = Nothing
            Dim vCdv As Version = Nothing
            If Version.TryParse(bPrgVer.Split("+"c)(0), vPrg) AndAlso Version.TryParse(bPrgCDV, vCdv) Then
                If vPrg < vCdv Then
                    Return miSubLinea
                End If
            ElseIf bPrgVer < bPrgCDV Then
                Return miSubLinea
            End If

            Dim myPath As String = ""

            ' Header lines switch the section. Other lines are fixed-column records: version in
            ' characters 0–14, date in 16–25, size in 27–36, and the name from 38 onward.
            For i = 0 To ListaLocal.Count - 1
                If ListaLocal(i).Substring(0, 1) = "[" Then
                    myCDV = ListaLocal(i).Trim.ToUpper
                Else
                    wFile.wPath = PathLocal
                    wFile.wVers = ListaLocal(i).Substring(0, 15)
                    wFile.wDate = CDate(ListaLocal(i).Substring(16, 10).Trim).Date
                    wFile.wSize = ListaLocal(i).Substring(27, 10).Trim
                    wFile.wName = ListaLocal(i).Substring(38).Trim
                    Select Case myCDV
                        ' A missing file counts as needed; otherwise the integer forms of the
                        ' local and listed versions are compared.
                        Case "[EXE]", "[DLL]"
                            Try
                                Dim fvl As New FileInfo(wFile.wPath & wFile.wName)
                                If Not fvl.Exists OrElse CInt(FileVerLocal(fvl)) < CInt(FileVerRemoto(wFile.wVers)) Then
                                    wTotalFiles += 1
                                    wTotalBytes += wFile.wSize
                                End If
                            Catch ex As Exception
                            End Try
                        ' The local file checked is the .xml name with .skc in its place, appended
                        ' to pathDatos; it counts when missing or older by date.
                        Case "[MDB]"
                            Try
                                Dim fv As New FileInfo(pathDatos & wFile.wName.Replace(".xml", ".skc"))
                                If (Not fv.Exists) Or (fv.LastWriteTime.Date < wFile.wDate) Then
                                    wTotalFiles += 1
                                    wTotalBytes += wFile.wSize
                                End If
                            Catch ex As Exception
                            End Try
                        ' Any other section names a folder under the startup path, for example
                        ' "[HELP/]" becomes "HELP\", prefixed to the file name.
                        Case Else
                            ' Each per-line Try has an empty Catch, so a malformed line is skipped
                            ' and not counted.
                            Try
                                myPath = myCDV.Replace("[", "")
                                myPath = myPath.Replace("]", "")
                                myPath = myPath.Replace("/", "\")
                                Dim fv As New FileInfo(wFile.wPath & myPath & wFile.wName)
                                If Not fv.Exists Or fv.LastWriteTime.Date < wFile.wDate Then
                                    wTotalFiles += 1
                                    wTotalBytes += wFile.wSize
                                End If
                            Catch ex As Exception
                            End Try
                    End Select
                End If
            Next
            If wTotalFiles > 0 Then
                Return "Updates exist:" & vbCrLf &
                        wTotalFiles & " files  " & _
                        wTotalBytes.ToString("#,###,###,##0") & " bytes" & vbCrLf &
                        "You can update this software from Online Update"
            Else
                Return Nothing
            End If
        Finally     ' Borrar fichero en disco temporal
            If (New FileInfo(PathIDALocal).Exists) Then
                Call (New FileInfo(PathIDALocal)).Delete()
            End If
            WC.Dispose()
        End Try

    End Function
    Private Function FileVerLocal(fichero As FileInfo) As String
        Dim ver() As String = Split(System.Diagnostics.FileVersionInfo.GetVersionInfo(fichero.DirectoryName & "\" & fichero.Name).FileVersion, ".")
        Return ver(0) & ver(1).Trim.PadLeft(2, "0") & ver(2).Trim.PadLeft(2, "0") & ver(3)
    End Function
    ''' <summary>
    ''' Applies the same transformation as FileVerLocal to the version text read from the index, so
    ''' both sides compare alike.
    ''' </summary>
    Private Function FileVerRemoto(fichero As String) As String
        Dim ver() As String = Split(fichero, ".")
        Return ver(0) & ver(1).Trim.PadLeft(2, "0") & ver(2).Trim.PadLeft(2, "0") & ver(3)
    End Function
    ''' <summary>
    ''' Marks failure on error or cancellation, and always sets SwDFileOK, which releases the wait
    ''' loop in Comprobar.
    ''' </summary>
    Private Sub WC_DownloadFileCompleted(ByVal sender As Object, ByVal evg As System.ComponentModel.AsyncCompletedEventArgs) Handles WC.DownloadFileCompleted
        If Not evg.Error Is Nothing OrElse evg.Cancelled Then
            If msj Then
                miAviso(evg.Error.Message, "Update Software", 0, 0, Nothing)
            End If
            SwDFileKO = True
        End If
        SwDFileOK = True
    End Sub
    ''' <summary>
    ''' Runs on a timer thread; any exception is swallowed.
    ''' </summary>
    Public Sub TimerFired(ByVal sender As Object, ByVal e As ElapsedEventArgs)
        Try
            If myCounter = 0 Then
                miTimer.Stop()
            Else
                myCounter -= 1
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads the proxy settings through clsDatosGenerales for the disco given at construction, and
    ''' returns True only when the PROXY parameter is True.
    ''' </summary>
    Public Function cargaproxy() As Boolean
        Dim Ap As New datos.Aplicacion.clsDatosGenerales(disco)
        If Ap.getParametro("PROXY") = True Then
            ' configuración del proxy
            wProxy.server = Ap.getParametro("PROXYserver").ToString
            wProxy.port = Ap.getParametro("PROXYport").ToString
            wProxy.user = Ap.getParametro("PROXYuser").ToString
            wProxy.pass = Ap.getParametro("PROXYpass").ToString
            Return True
        Else
            Return False
        End If
    End Function
End Class
