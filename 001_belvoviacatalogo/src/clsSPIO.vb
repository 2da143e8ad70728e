Option Compare Text
Imports System.IO
Imports Jet.OleDb
Imports belvovia.catalogo.dsBelvoviaPIOTableAdapters
Imports System.Xml.XPath
Imports System.IO.Compression
Imports System.Xml
Imports System.Text

Public Class clsSPIO

    ''' <summary>
    ''' Holds the documents folder as a plain string prefix: export reads SPIO_basePath &amp; Nombre
    ''' and import writes through RutaDocumento, so the value needs a trailing separator, or the
    ''' last segment becomes part of each file name.
    ''' </summary>
    Private Shared SPIO_basePath As String
    Public Shared Property SPIO_PathDocumentos As String
        Get
            Return SPIO_basePath
        End Get
        Set(value As String)
            SPIO_basePath = value
        End Set
    End Property

#Region "Almacen-BBDD"
    ''' <summary>
    ''' One shared connection that every table adapter in ExportProyecto and ImportProyecto borrows;
    ''' it is Nothing until PathBBDD is set, so PathBBDD must be assigned before any export or
    ''' import.
    ''' </summary>
    Private Shared SPIO_cnx As OleDbConnection = Nothing
    ''' <summary>
    ''' Setting a new database path closes and disposes the previous connection before opening a Jet
    ''' 4.0 connection string in read-write mode on the given file.
    ''' </summary>
    Public Shared WriteOnly Property PathBBDD As String
        Set(value As String)
            If SPIO_cnx IsNot Nothing Then
                SPIO_cnx.Close()
                SPIO_cnx.Dispose()
            End If
            SPIO_cnx = New OleDbConnection(String.Format("Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Mode=ReadWrite", value))
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Optimo is only a request: the encoders resolve it to Comprimido or NoComprimido, and the
    ''' decoders accept only those two and return Nothing for Optimo.
    ''' </summary>
    Public Enum File2bArrModes
        Optimo = 0
        Comprimido = 1
        NoComprimido = 2
    End Enum

#Region "B64 & file"

    ''' <summary>
    ''' The ByRef mode lets the caller learn which concrete mode Optimo chose, which must be stored
    ''' to decode later.
    ''' </summary>
    Public Shared Function File2B64Arr(filename As String, Optional ByRef mode As File2bArrModes = File2bArrModes.Optimo) As Byte()
        Return File2B64Arr(My.Computer.FileSystem.ReadAllBytes(filename), mode)
    End Function

    Public Shared Function File2B64Arr(fileB As Byte(), Optional ByRef mode As File2bArrModes = File2bArrModes.Optimo) As Byte()
        Return Encoding.UTF8.GetBytes(File2B64s(fileB, mode))
    End Function

    Public Shared Function File2B64s(filename As String, Optional ByRef mode As File2bArrModes = File2bArrModes.Optimo) As String
        Return File2B64s(My.Computer.FileSystem.ReadAllBytes(filename), mode)
    End Function

    ''' <summary>
    ''' Optimo compresses first and keeps the raw bytes only when compression grew them; a tie keeps
    ''' the compressed form. Example: a 100-byte file whose C output, including the 4-byte length
    ''' trailer, is 110 bytes is sent raw and mode becomes NoComprimido. An unknown mode returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function File2B64s(fileB As Byte(), Optional ByRef mode As File2bArrModes = File2bArrModes.Optimo) As String
        Select Case mode
            Case File2bArrModes.Optimo
                Dim comp As Byte() = C(fileB)
                If fileB.Length < comp.Length Then
                    mode = File2bArrModes.NoComprimido
                    Return B64s(fileB)
                Else
                    mode = File2bArrModes.Comprimido
                    Return B64s(comp)
                End If
            Case File2bArrModes.Comprimido
                Dim comp As Byte() = C(fileB)
                Return B64s(comp)
            Case File2bArrModes.NoComprimido
                Return B64s(fileB)
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Inverse of File2B64Arr; the mode passed must be the concrete one reported during encoding,
    ''' because Comprimido input must still carry C's length trailer.
    ''' </summary>
    Public Shared Function B64Arr2File(fileB As Byte(), mode As File2bArrModes) As Byte()
        Select Case mode
            Case File2bArrModes.Comprimido
                Return D(uB64(fileB))
            Case File2bArrModes.NoComprimido
                Return uB64(fileB)
            Case Else
                Return Nothing
        End Select
    End Function

    Public Shared Sub B64Arr2File(fileB As Byte(), mode As File2bArrModes, filename As String)
        My.Computer.FileSystem.WriteAllBytes(filename, B64Arr2File(fileB, mode), False)
    End Sub

    Public Shared Function B64s2File(sB64 As String, mode As File2bArrModes) As Byte()
        Select Case mode
            Case File2bArrModes.Comprimido
                Return D(uB64(sB64))
            Case File2bArrModes.NoComprimido
                Return uB64(sB64)
            Case Else
                Return Nothing
        End Select
    End Function

    Public Shared Sub B64s2File(sB64 As String, mode As File2bArrModes, filename As String)
        My.Computer.FileSystem.WriteAllBytes(filename, B64s2File(sB64, mode), False)
    End Sub

    ''' <summary>
    ''' Writes C output straight to disk without base64; strings are stored as UTF-8, matching
    ''' DesCompS.
    ''' </summary>
    Public Shared Sub Comp(FileName As String, Data As Byte())
        My.Computer.FileSystem.WriteAllBytes(FileName, C(Data), False)
    End Sub

    Public Shared Sub Comp(FileName As String, Data As String)
        My.Computer.FileSystem.WriteAllBytes(FileName, C(Encoding.UTF8.GetBytes(Data)), False)
    End Sub

    ''' <summary>
    ''' Reads a file produced by Comp and returns the original bytes via D.
    ''' </summary>
    Public Shared Function DesCompB(FileName As String) As Byte()
        Return D(My.Computer.FileSystem.ReadAllBytes(FileName))
    End Function

    Public Shared Function DesCompS(FileName As String) As String
        Return Encoding.UTF8.GetString(D(My.Computer.FileSystem.ReadAllBytes(FileName)))
    End Function

    'xComp
    Public Shared Function C(ByRef file As Byte()) As Byte()
        Dim compressed As MemoryStream
        Dim compressStream As DeflateStream
        Dim lenBuffer As Byte()

        compressed = New MemoryStream()
        ' The True argument leaves the MemoryStream open when the DeflateStream closes, so the
        ' length trailer can still be written after it.
        compressStream = New DeflateStream(compressed, CompressionMode.Compress, True)

        compressStream.Write(file, 0, file.Length)
        ' Closing the deflate stream flushes its final block; the trailer must be written only
        ' after this so it lands past all compressed data.
        compressStream.Close()

        ReDim lenBuffer(BitConverter.GetBytes(Integer.MaxValue).Length)
        lenBuffer = BitConverter.GetBytes(file.Length)
        compressed.Write(lenBuffer, 0, lenBuffer.Length)

        Return compressed.ToArray()
    End Function

    'xDecomp
    Public Shared Function D(ByRef fileC As Byte()) As Byte()
        Dim lenBuffer As Byte() = BitConverter.GetBytes(Integer.MaxValue)
        Dim unComp As Integer = BitConverter.ToInt32(fileC, fileC.Length - lenBuffer.Length)

        Dim compressed As MemoryStream
        Dim file = New Byte(unComp - 1) {}

        Dim decompressStream As DeflateStream

        compressed = New MemoryStream(fileC)
        decompressStream = New DeflateStream(compressed, CompressionMode.Decompress, True)

        Dim leido As Integer = 0
        ' Read may return fewer bytes than asked, so the loop keeps reading until unComp bytes are
        ' filled; a zero return stops it and leaves any unread tail of the array as zeros.
        Do While leido < unComp
            Dim n As Integer = decompressStream.Read(file, leido, unComp - leido)
            If n = 0 Then Exit Do
            leido += n
        Loop
        decompressStream.Close()

        Return file

    End Function


    'B64
    Public Shared Function B64b(ByVal file As Byte()) As Byte()
        Return Encoding.UTF8.GetBytes(Convert.ToBase64String(file))
    End Function

    Public Shared Function B64s(ByVal file As Byte()) As String
        Return Convert.ToBase64String(file)
    End Function

    Public Shared Function uB64(B64 As String) As Byte()
        Return Convert.FromBase64String(B64)
    End Function

    Public Shared Function uB64(B64b As Byte()) As Byte()
        Return Convert.FromBase64String(Encoding.UTF8.GetString(B64b))
    End Function
#End Region


#Region "Exportar e Importar"

    ''' <summary>
    ''' Merges the project, its lines and its documents into one DataSet named SCHAKOPIO, turns it
    ''' into XML, embeds each document file under its Documentos element and writes the XML
    ''' compressed with Comp.
    ''' </summary>
    Public Shared Sub ExportProyecto(IdProyecto As Integer, Optional filename As String = "")
        Dim ds As New DataSet
        ds.DataSetName = "SCHAKOPIO"

        Dim taP As New taPROYECTOS
        taP.Connection = SPIO_cnx
        ds.Merge(taP.GetDataByPID(IdProyecto))

        Dim taL As New taLINEAS
        taL.Connection = SPIO_cnx
        ds.Merge(taL.GetDataByPID(IdProyecto))

        Dim dtD As dsBelvoviaPIO.DocumentosDataTable = New taDocumentos With {.Connection = SPIO_cnx}.GetDataByPID(IdProyecto)
        ds.Merge(dtD)

        Dim doc As New Xml.XmlDocument
        doc.LoadXml(ds.GetXml)

        Dim B64 As String
        ' The mode variable starts at its default, 0 (Optimo); File2B64s writes the chosen mode
        ' back through ByRef, and that name is what goes into the Modo element.
        Dim mode As clsSPIO.File2bArrModes
        Dim nX, nE As XmlElement
        If dtD.Rows.Count > 0 Then
            Try
                Dim nav As XPathNavigator = doc.CreateNavigator
                For Each rw As dsBelvoviaPIO.DocumentosRow In dtD.Rows
                    Try
                        ' A document whose file cannot be read is skipped and exported with no
                        ' embedded data.
                        B64 = clsSPIO.File2B64s(SPIO_basePath & rw.Nombre, mode)
                    Catch exDoc As Exception
                        Continue For
                    End Try

                    nav.MoveToRoot()
                    ' Finds the Documentos element whose Id child equals the row id; data is
                    ' attached only when exactly one element matches.
                    Dim ni = nav.Select(String.Format("//Documentos[Id={0}]", rw.Id))
                    If ni.Count = 1 Then
                        nX = doc.CreateElement("DocSPIO")
                        nE = doc.CreateElement("Data")
                        nE.InnerText = B64
                        nX.AppendChild(nE)

                        nE = doc.CreateElement("Modo")
                        nE.InnerText = mode.ToString
                        nX.AppendChild(nE)

                        ni.MoveNext()
                        ' XPathNavigator.AppendChild with a string parses the fragment, so the
                        ' DocSPIO element with its Data and Modo children becomes a real child of
                        ' that Documentos element.
                        ni.Current.AppendChild(nX.OuterXml)
                    End If

                Next
            Catch ex As Exception

            End Try
        End If

        ' With no file name, a project id of 7 writes SPIO0007.spx in the current directory.
        If filename = "" Then
            filename = String.Format("SPIO{0:0000}.spx", IdProyecto)
        End If
        clsSPIO.Comp(filename, doc.OuterXml)

    End Sub

    ''' <summary>
    ''' Restores the embedded files first, then loads the XML into the typed dataset, gives every
    ''' row new ids and inserts them through the table adapters. Returns the new project id, or 0 if
    ''' any step throws, including a rejected document name; files already written are left in
    ''' place.
    ''' </summary>
    Public Shared Function ImportProyecto(filename As String, Optional Proyecto As String = "", Optional fecha As String = "") As Integer
        Try
            Dim doc As New Xml.XmlDocument
            Dim ds As New DataSet
            doc.LoadXml(clsSPIO.DesCompS(filename))
            ds.ReadXml(New XmlNodeReader(doc))

            'copiar docs
            If Not IsNothing(ds.Tables.Item("DocSPIO")) Then
                For Each row As DataRow In ds.Tables.Item("DocSPIO").Rows
                    ' DataSet.ReadXml infers DocSPIO as a child table and links it to its parent
                    ' Documentos element through the generated Documentos_id column, which this
                    ' Select uses to find the document's Nombre.
                    Dim rwd As DataRow = ds.Tables.Item("Documentos").Select("Documentos_id=" & row.Item("Documentos_id"))(0)
                    ' Modo holds the enum name written at export, so Enum.Parse restores the
                    ' concrete mode needed to decode Data.
                    clsSPIO.B64s2File(CStr(row.Item("Data")), CType([Enum].Parse(GetType(File2bArrModes), CStr(row.Item("Modo"))), clsSPIO.File2bArrModes), RutaDocumento(CStr(rwd.Item("Nombre"))))
                Next
            End If

            Dim dsPIO = New dsBelvoviaPIO
            Dim taP As New taPROYECTOS
            taP.Connection = SPIO_cnx
            Dim taL As New taLINEAS
            taL.Connection = SPIO_cnx
            Dim taD As New taDocumentos
            taD.Connection = SPIO_cnx

            Dim idP, idL, idD As Integer
            Try
                ' If NextID throws or yields 0, numbering starts at 1; the same fallback is used
                ' for lines and documents.
                idP = taP.NextID
            Catch ex As Exception

            End Try
            If idP = 0 Then idP = 1

            With dsPIO
                .ReadXml(New XmlNodeReader(doc))
                ' Only the first PROYECTOS row is used; it takes the new id and, when given, the
                ' overriding name and date.
                Dim dr As dsBelvoviaPIO.PROYECTOSRow = .PROYECTOS.Rows(0)
                dr.Id = idP
                If Proyecto <> "" Then
                    dr.proyecto = Proyecto
                End If
                If fecha <> "" Then
                    dr.fecha = CDate(fecha)
                End If

                Dim taLs As dsBelvoviaPIO.LINEASDataTable = .LINEAS
                ' First pass: moves every line into a range from 1000000 and points it at the new
                ' project, so the consecutive ids given next never equal an id still held by
                ' another imported row.
                idL = 1000000
                For Each dr2 As dsBelvoviaPIO.LINEASRow In taLs.Rows
                    dr2.Id = idL
                    dr2.Id_Proyecto = idP
                    idL += 1
                Next

                idL = 0
                Try
                    idL = taL.NextID
                Catch ex As Exception

                End Try
                If idL = 0 Then idL = 1
                ' Second pass: numbers lines consecutively from the database's next id. Example:
                ' three lines with NextID 42 become 42, 43 and 44.
                For Each dr2 As dsBelvoviaPIO.LINEASRow In taLs.Rows
                    dr2.Id = idL
                    idL += 1
                Next
                taLs = Nothing

                Dim dtDs As dsBelvoviaPIO.DocumentosDataTable = .Documentos
                ' Documents get the same two-pass renumbering as lines and are linked to the new
                ' project id.
                idD = 1000000
                For Each dr2 As dsBelvoviaPIO.DocumentosRow In dtDs.Rows
                    dr2.Id = idD
                    dr2.Id_Proyecto = idP
                    idD += 1
                Next

                idD = 0
                Try
                    idD = taD.NextID
                Catch ex As Exception

                End Try
                If idD = 0 Then idD = 1
                For Each dr2 As dsBelvoviaPIO.DocumentosRow In dtDs.Rows
                    dr2.Id = idD
                    idD += 1
                Next
                dtDs = Nothing

                ' Rows loaded by ReadXml are in the Added state, so each Update inserts them; the
                ' returned row counts are overwritten and not checked.
                idL = taP.Update(dsPIO.PROYECTOS)
                idL = taL.Update(dsPIO.LINEAS)
                idL = taD.Update(dsPIO.Documentos)

            End With

            Return idP
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Resolves the base path plus the name and throws IOException unless the result lies inside
    ''' the documents folder. Example: base C:\docs\ and name ..\a.txt resolve to C:\a.txt, which is
    ''' outside C:\docs\, so it throws.
    ''' </summary>
    Private Shared Function RutaDocumento(nombre As String) As String
        ' Appending x before GetDirectoryName yields the folder of the base prefix whether or not
        ' it ends with a separator.
        Dim carpeta As String = Path.GetDirectoryName(Path.GetFullPath(SPIO_basePath & "x"))
        carpeta = carpeta.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim ruta As String = Path.GetFullPath(SPIO_basePath & nombre)
        If Not ruta.StartsWith(carpeta, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException(String.Format("Nombre de documento no válido: {0}", nombre))
        End If
        Return ruta
    End Function

    ''' <summary>
    ''' Reads an export file only to return the PROYECTO value of its first project row, without
    ''' touching the database.
    ''' </summary>
    Public Shared Function dimeProyecto(filename As String) As String
        Dim doc As New Xml.XmlDocument
        Dim ds As New DataSet
        doc.LoadXml(clsSPIO.DesCompS(filename))
        ds.ReadXml(New XmlNodeReader(doc))
        Return CStr(ds.Tables("Proyectos").Rows(0)("PROYECTO"))
    End Function


    'Pruebas
    Public Shared Sub B64_Z_B64(ByRef file As Byte())
        Dim ahora As Long = Now.Ticks

        'opt -> solo b64
        Dim b64 As String = Convert.ToBase64String(file)
        Dim b64b As Byte() = Encoding.UTF8.GetBytes(b64)

        Dim compressed As MemoryStream
        Dim compressStream As DeflateStream
        compressed = New MemoryStream()
        compressStream = New DeflateStream(compressed, CompressionMode.Compress, True)
        compressStream.Write(b64b, 0, b64b.Length)
        compressStream.Close()

        Dim b64Z As String = Convert.ToBase64String(compressed.ToArray)
        Dim b64Zb As Byte() = Encoding.UTF8.GetBytes(b64Z)

        String.Format("B:{1:#,##0} ZB:{3:#,##0}", file.Length, b64b.Length, compressed.Length, b64Zb.Length)

    End Sub

    ''' <summary>
    ''' Measures deflate then base64, and that result deflated and base64-encoded once more,
    ''' formatting the byte counts.
    ''' </summary>
    Public Shared Sub Z_B64_Z_B64(ByRef file As Byte())

        Dim ahora As Long = Now.Ticks


        'opt -> solo b64
        Dim compressed, compressed2 As MemoryStream
        Dim compressStream, CompressStream2 As DeflateStream

        compressed = New MemoryStream()
        compressStream = New DeflateStream(compressed, CompressionMode.Compress, True)
        compressStream.Write(file, 0, file.Length)
        compressStream.Close()
        Dim b64 As String = Convert.ToBase64String(compressed.ToArray)
        Dim b64b As Byte() = Encoding.UTF8.GetBytes(b64)

        compressed2 = New MemoryStream()
        CompressStream2 = New DeflateStream(compressed2, CompressionMode.Compress, True)
        CompressStream2.Write(b64b, 0, b64b.Length)
        CompressStream2.Close()
        Dim b64Z As String = Convert.ToBase64String(compressed2.ToArray)
        Dim b64Zb As Byte() = Encoding.UTF8.GetBytes(b64Z)

        String.Format("B:{2:#,##0} ZB:{4:#,##0}", file.Length, compressed.Length, b64b.Length, compressed2.Length, b64Zb.Length)

    End Sub

    ''' <summary>
    ''' Deflates and base64-encodes to UTF-8 bytes without C's length trailer, so D cannot decode
    ''' this output.
    ''' </summary>
    Public Shared Function Z_B64(ByRef file As Byte()) As Byte()
        Dim compressed As MemoryStream
        Dim compressStream As DeflateStream

        compressed = New MemoryStream()
        compressStream = New DeflateStream(compressed, CompressionMode.Compress, True)
        compressStream.Write(file, 0, file.Length)
        compressStream.Close()

        Return Encoding.UTF8.GetBytes(Convert.ToBase64String(compressed.ToArray))
    End Function

#End Region


End Class
