' Base implementation of IFiltros that the overridable members leave open for derived filter
' classes. The constructor loads nine localized text lists from XML resources embedded in the
' assembly, then defines the columns of the shared model table. Rows are created with addLin and
' checked by lineaValida against the VZULim and AptLim ranges. They become FiltroDTO objects,
' either appended to listFiltros by RowToObject or returned by OnedRowToDTOs. The language set
' through Idioma drives oTxt, which picks one text by language, variable and option; misModelos
' and the Descripcion functions do nothing useful until overridden.
Imports PeldaLix.Filtros.CuadroFN.DTOs
Imports PeldaLix.Filtros.CuadroFN.Services
Imports PeldaLix.Filtros.Textos
Imports PeldaLix.Filtros.Textos.DTOs

Namespace Filtros
    Public Class BaseFiltros
        Implements IFiltros

#Region "Field"
        Protected calGen As New PeldaLix.calculo.General
        ''' <summary>
        ''' Text lists for each filter family, each replaced in the constructor by the TextosList of
        ''' its deserialized resource and read through oTxt.
        ''' </summary>
        Protected TexFIL As List(Of TextoDTO)
        Protected TexFKF As List(Of TextoDTO)
        Protected TexFKU As List(Of TextoDTO)
        Protected TexFKW As List(Of TextoDTO)
        Protected TexFDQJ As List(Of TextoDTO)
        Protected TexFPIL As List(Of TextoDTO)
        Protected TexFDAV As List(Of TextoDTO)
        Protected TexFDBB As List(Of TextoDTO)
        Protected TexFKAL As List(Of TextoDTO)
        Protected SLdata As PeldaLix.datos.DatosFiltros
        ''' <summary>
        ''' Model table shared by every method of the instance; its columns exist only after
        ''' CreaTipos runs in the constructor, and getModelos hands out this same instance.
        ''' </summary>
        Protected dtModelos As New DataTable
        Protected FiltrosDatos As New DataSet

        ''' <summary>
        ''' Accumulates the DTOs added by RowToObject; nothing in this class clears it, so repeated
        ''' conversions keep appending.
        ''' </summary>
        Protected listFiltros As New List(Of FiltroDTO)

        ''' <summary>
        ''' Supported language codes; the first entry, EN, is the initial value of _lengua and the
        ''' fallback in Idioma.
        ''' </summary>
        Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL", "PL"})
        Private _lengua As String = lengList.First
#End Region

#Region "Property"
        Public WriteOnly Property Idioma As String Implements IFiltros.Idioma
            Set(value As String)
                ' Contains is case-sensitive, so any value not in the list exactly, for example es
                ' or XX, sets EN.
                _lengua = If(lengList.Contains(value), value, lengList.First)
            End Set
        End Property
        Public Property Mensaje As String Implements IFiltros.Mensaje
        Public Property Contador As Integer Implements IFiltros.Contador
        Public Property Total As Integer Implements IFiltros.Total
        ''' <summary>
        ''' Returns the shared table itself rather than a copy of it.
        ''' </summary>
        Public ReadOnly Property getModelos As DataTable Implements IFiltros.getModelos
            Get
                Return dtModelos
            End Get
        End Property
        ''' <summary>
        ''' Returns the list object itself, so callers see later additions and can modify it.
        ''' </summary>
        Public Overridable ReadOnly Property getFiltros As List(Of FiltroDTO) Implements IFiltros.getFiltros
            Get
                Return listFiltros
            End Get
        End Property
        Public Property CodigoNew As String Implements IFiltros.CodigoNew
        Public Property TIPO As String Implements IFiltros.TIPO
        Public Property FILTRO As String Implements IFiltros.FILTRO
        Public Property FILTROS As String() Implements IFiltros.FILTROS
        Public Property NWx As Integer Implements IFiltros.NWx
        Public Property NW As Integer Implements IFiltros.NW
        Public Property Aire As String Implements IFiltros.Aire
        Public Property VZU As Integer Implements IFiltros.VZU
        Public Property APT As Double Implements IFiltros.APT
        ''' <summary>
        ''' Two-element lower and upper bounds read by lineaValida; if they are not set, the check
        ''' throws and every row is reported invalid.
        ''' </summary>
        Public Property VZULim As Integer() Implements IFiltros.VZULim
        Public Property AptLim As Integer() Implements IFiltros.AptLim
#End Region

#Region "Function Commons"

        Protected Overridable Function lineaValida(linACT As DataRow) As Boolean Implements IFiltros.lineaValida
            Try

                ' Any failure, whether from the numeric check or from reading a missing column,
                ' lands in the Catch and the row counts as invalid.
                If Not revisaLineaNumeros(linACT) Then Throw New Exception
                ' Clamps small positive values up before the range checks and writes them back
                ' into the row, so the caller's row changes even if it is later rejected: APT 3
                ' becomes 5 and LWADIFUSOR 10 becomes 15, while zero and negative values are left
                ' alone.
                If linACT("APT") > 0 And linACT("APT") < 5 Then linACT("APT") = 5
                If linACT("LWADIFUSOR") > 0 And linACT("LWADIFUSOR") < 15 Then linACT("LWADIFUSOR") = 15

                ' AndAlso binds tighter than Or, so a zero value skips only the lower bound: with
                ' VZULim (100, 900), VZU 0 passes, 50 fails and 950 fails.
                If linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0) Or linACT("VZU") > VZULim(1) Then Throw New Exception
                ' The same rule applies to APT against AptLim, after the clamp above, so with
                ' AptLim (5, 100) an original APT of 3 passes as 5.
                If linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0) Or linACT("APT") > AptLim(1) Then Throw New Exception

                Return True
            Catch ex As Exception
                Return False
            End Try

        End Function
#Disable Warning IDE1006 ' Estilos de nombres
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
#Enable Warning IDE1006 ' Estilos de nombres
            Try
#Disable Warning IDE0038 ' Utilizar el patrón "es" distinto (Microsoft.CodeQuality.Analyzers)
                ' The conversion to Integer is what rejects a value: DBNull or text that cannot
                ' convert throws, and the method returns False.
                If Not IsNumeric(CInt(linACT("VZU"))) Then Throw New Exception
                If Not IsNumeric(CInt(linACT("APT"))) Then Throw New Exception
                If Not IsNumeric(CInt(linACT("LWADIFUSOR"))) Then Throw New Exception
#Enable Warning IDE0038 ' Utilizar el patrón "es" distinto (Microsoft.CodeQuality.Analyzers)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
#End Region


        ''' <summary>
        ''' Defines the schema that addLin, RowToObject and OnedRowToDTOs rely on; column names here
        ''' must match the names those methods index by, or their lookups throw.
        ''' </summary>
        Private Sub CreaTipos()
#Disable Warning IDE1005 ' Delegar a la llamada de nivel superior de la misma clase
            dtModelos.TableName = "Filtros"
#Enable Warning IDE1005 ' Delegar a la llamada de nivel superior de la misma clase
            dtModelos.Columns.Add("TIPO", GetType(String))
            dtModelos.Columns.Add("FILTRO", GetType(String))
            dtModelos.Columns.Add("NW", GetType(Integer))
            dtModelos.Columns.Add("AIRE", GetType(String))
            dtModelos.Columns.Add("VZU", GetType(Integer))
            dtModelos.Columns.Add("APT", GetType(Double))
            dtModelos.Columns.Add("APTDIFUSOR", GetType(Double))
            dtModelos.Columns.Add("APTTOTAL", GetType(Double))
            dtModelos.Columns.Add("LWADIFUSOR", GetType(Double))
            dtModelos.Columns.Add("PRECIO", GetType(Double))
            dtModelos.Columns.Add("PG", GetType(String))
            dtModelos.Columns.Add("DLLVERSION", GetType(String))
            dtModelos.Columns.Add("CODIGO", GetType(String))
            dtModelos.Columns.Add("TEXTO", GetType(String))
            dtModelos.Columns.Add("CODIGO_FILTRO", GetType(String))
            dtModelos.Columns.Add("CODIGO_CAJA", GetType(String))
            dtModelos.Columns.Add("CODIGO_DIFUSOR", GetType(String))
            dtModelos.Columns.Add("TEXTO_FILTRO", GetType(String))
            dtModelos.Columns.Add("TEXTO_CAJA", GetType(String))
            dtModelos.Columns.Add("TEXTO_DIFUSOR", GetType(String))
            dtModelos.AcceptChanges()
        End Sub
#Disable Warning IDE1006 ' Estilos de nombres
        ''' <summary>
        ''' Builds a row with neutral defaults for every column without adding it to the table, so
        ''' the caller must add it after filling it. The parameter shadows the field of the same
        ''' name, so the row's schema comes from the table passed in.
        ''' </summary>
        Public Function addLin(ByRef dtModelos As DataTable) As DataRow Implements IFiltros.addLin
#Enable Warning IDE1006 ' Estilos de nombres
            Dim lin As DataRow = dtModelos.NewRow
            lin("TIPO") = ""
            lin("FILTRO") = ""
            lin("NW") = 0
            lin("AIRE") = ""
            lin("VZU") = 0
            lin("APT") = 0
            lin("APTDIFUSOR") = 0
            lin("APTTOTAL") = 0
            lin("LWADIFUSOR") = 0
            lin("PRECIO") = 0
            lin("PG") = ""
            lin("DLLVERSION") = ""
            lin("CODIGO") = ""
            lin("TEXTO") = ""
            lin("CODIGO_FILTRO") = ""
            lin("TEXTO_FILTRO") = ""
            lin("CODIGO_CAJA") = ""
            lin("TEXTO_CAJA") = ""
            lin("CODIGO_DIFUSOR") = ""
            lin("TEXTO_DIFUSOR") = ""
            ' Replaces the empty value set above with the version of the assembly that defines the
            ' runtime type, so a derived class in another assembly stamps its own version.
            lin("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
            Return lin
        End Function

        ''' <summary>
        ''' Copies a row into a new FiltroDTO and appends it to listFiltros; any conversion failure,
        ''' such as a DBNull in a string column, is swallowed and the row is silently skipped.
        ''' </summary>
        Public Overridable Sub RowToObject(l As DataRow) Implements IFiltros.RowToObject
            Try
                Dim ofil As New FiltroDTO

#Disable Warning IDE1005 ' Delegar a la llamada de nivel superior de la misma clase
                ofil.TIPO = l("TIPO")
                ofil.FILTRO = l("FILTRO")
#Enable Warning IDE1005 ' Delegar a la llamada de nivel superior de la misma clase
                ofil.NW = l("NW")
                ofil.AIRE = l("AIRE")
                ofil.VZU = CInt(l("VZU"))
                ' CInt rounds to the nearest integer with halves to even, so a Double APT of 7.5
                ' is stored as 8 and 6.5 as 6; the other Double columns converted here behave the
                ' same way.
                ofil.APT = CInt(l("APT"))
                ofil.APTDIFUSOR = CInt(l("APTDIFUSOR"))
                ofil.APTTOTAL = CInt(l("APTTOTAL"))
                ofil.LWADIFUSOR = CInt(l("LWADIFUSOR"))
                ofil.CODIGO = l("CODIGO")
                ofil.TEXTO = l("TEXTO")
                ofil.CODIGO_CAJA = l("CODIGO_CAJA")
                ofil.TEXTO_CAJA = l("TEXTO_CAJA")
                ofil.CODIGO_FILTRO = l("CODIGO_FILTRO")
                ofil.TEXTO_FILTRO = l("TEXTO_FILTRO")
                ofil.CODIGO_DIFUSOR = l("CODIGO_DIFUSOR")
                ofil.TEXTO_DIFUSOR = l("TEXTO_DIFUSOR")
                ofil.PRECIO = l("PRECIO")
                ofil.PG = l("PG")
                ofil.DLLVERSION = l("DLLVERSION")
                listFiltros.Add(ofil)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Same mapping as RowToObject but returns the DTO instead of storing it; on failure the
        ''' Catch falls through and the function returns Nothing, so callers must check for it.
        ''' </summary>
        Public Overridable Function OnedRowToDTOs(ByVal l As DataRow) As FiltroDTO Implements IFiltros.OnedRowToDTOs

            Try
#Disable Warning IDE1005 ' Delegar a la llamada de nivel superior de la misma clase
                Dim ofil As New FiltroDTO With {
                    .TIPO = l("TIPO"),
                    .FILTRO = l("FILTRO"),
                    .NW = l("NW"),
                    .AIRE = l("AIRE"),
                    .VZU = CInt(l("VZU")),
                    .APT = CInt(l("APT")),
                    .APTDIFUSOR = CInt(l("APTDIFUSOR")),
                    .APTTOTAL = CInt(l("APTTOTAL")),
                    .LWADIFUSOR = CInt(l("LWADIFUSOR")),
                    .CODIGO = l("CODIGO"),
                    .TEXTO = l("TEXTO"),
                    .CODIGO_CAJA = l("CODIGO_CAJA"),
                    .TEXTO_CAJA = l("TEXTO_CAJA"),
                    .CODIGO_FILTRO = l("CODIGO_FILTRO"),
                    .TEXTO_FILTRO = l("TEXTO_FILTRO"),
                    .CODIGO_DIFUSOR = l("CODIGO_DIFUSOR"),
                    .TEXTO_DIFUSOR = l("TEXTO_DIFUSOR"),
                    .PRECIO = l("PRECIO"),
                    .PG = l("PG"),
                    .DLLVERSION = l("DLLVERSION")
                }
#Enable Warning IDE1005 ' Delegar a la llamada de nivel superior de la misma clase
                Return ofil
            Catch ex As Exception
            End Try

        End Function

        ''' <summary>
        ''' Builds a CamposFuncion for the given tipo and returns its cuadros list; any exception
        ''' reaches the caller instead of being swallowed.
        ''' </summary>
        Public Function cuadroFN(tipo As String) As List(Of ObjCuadroFn) Implements IFiltros.cuadroFN
            Try
                Dim numfn = New CamposFuncion(tipo)
                Return numfn.cuadros
            Catch ex As Exception
                Throw ex
            End Try
        End Function

#Region "Charge Textos Filtros cuadroSL"
        ''' <summary>
        ''' Each loader reads one embedded resource by its full manifest name and keeps only its
        ''' TextosList; a missing resource yields no stream, so the StreamReader constructor throws
        ''' and construction of the object fails.
        ''' </summary>
        Private Sub ChargeTextosFIL(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FILTexSerialized As New Xml.Serialization.XmlSerializer(GetType(FILTextosDTO(Of TextoDTO)))
                Me.TexFIL = CType(FILTexSerialized.Deserialize(reader), FILTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub
        Private Sub ChargeTextosFKF(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FKFTexSerialized As New Xml.Serialization.XmlSerializer(GetType(FKFTextosDTO(Of TextoDTO)))
                Me.TexFKF = CType(FKFTexSerialized.Deserialize(reader), FKFTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub
        Private Sub ChargeTextosFKW(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FKWTexSerialized As New Xml.Serialization.XmlSerializer(GetType(FKWTextosDTO(Of TextoDTO)))
                Me.TexFKW = CType(FKWTexSerialized.Deserialize(reader), FKWTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub
        Private Sub ChargeTextosFKU(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FKUTexSerialized As New Xml.Serialization.XmlSerializer(GetType(FKUTextosDTO(Of TextoDTO)))
                Me.TexFKU = CType(FKUTexSerialized.Deserialize(reader), FKUTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub
        Private Sub ChargeTextosFDQJ(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FDQJTexSerialized As New Xml.Serialization.XmlSerializer(GetType(FDQJTextosDTO(Of TextoDTO)))
                Me.TexFDQJ = CType(FDQJTexSerialized.Deserialize(reader), FDQJTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub
        Private Sub ChargeTextosFPIL(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FPILTexSerialized As New Xml.Serialization.XmlSerializer(GetType(FPILTextosDTO(Of TextoDTO)))
                Me.TexFPIL = CType(FPILTexSerialized.Deserialize(reader), FPILTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub

        Private Sub ChargeTextosFDAV(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FDAVTexSerialized As New Xml.Serialization.XmlSerializer(GetType(FDAVTextosDTO(Of TextoDTO)))
                Me.TexFDAV = CType(FDAVTexSerialized.Deserialize(reader), FDAVTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub

        Private Sub ChargeTextosFKAL(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FKALexSerialized As New Xml.Serialization.XmlSerializer(GetType(FKALTextosDTO(Of TextoDTO)))
                Me.TexFKAL = CType(FKALexSerialized.Deserialize(reader), FKALTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub
        Private Sub ChargeTextosFDBB(File As String)
            Using reader As New IO.StreamReader(Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream(File))
                Dim FDBBexSerialized As New Xml.Serialization.XmlSerializer(GetType(FDBBTextosDTO(Of TextoDTO)))
                Me.TexFDBB = CType(FDBBexSerialized.Deserialize(reader), FDBBTextosDTO(Of TextoDTO)).TextosList
            End Using
        End Sub

#End Region

#Region "Funcions Textos cuadroSL"

        ''' <summary>
        ''' Returns the Texto of the single entry whose language equals the current _lengua and
        ''' whose Var and Opc equal the arguments, compared trimmed and ignoring case. Zero or
        ''' several matches make Single throw, and the result is then Nothing. Calls that omit Opc
        ''' look for entries whose option is --.
        ''' </summary>
        Friend Function oTxt(xTextos As List(Of TextoDTO), Var As String, Optional Opc As String = "--") As String

            Dim oText As String

            Try
                oText = xTextos.Single(Function(txt) txt.Idioma.Trim.Equals(Me._lengua, StringComparison.InvariantCultureIgnoreCase) And txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) And txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
            Catch ex As Exception
                oText = Nothing
            End Try

            Return oText
        End Function

        ''' <summary>
        ''' The base description lookups all return an empty string whatever the code, so callers
        ''' get text only from a derived class that overrides them.
        ''' </summary>
        Public Overridable Function DescripcionFIL(codigo As String) As String Implements IFiltros.DescripcionFIL
            Return ""
        End Function

        Public Overridable Function DescripcionFKF(codigo As String) As String Implements IFiltros.DescripcionFKF
            Return ""
        End Function

        Public Overridable Function DescripcionFKU(codigo As String) As String Implements IFiltros.DescripcionFKU
            Return ""
        End Function

        Public Overridable Function DescripcionFKW(codigo As String) As String Implements IFiltros.DescripcionFKW
            Return ""
        End Function
        Public Overridable Function DescripcionFDQJ(codigo As String) As String Implements IFiltros.DescripcionFDQJ
            Return ""
        End Function

        Public Overridable Function DescripcionPIL(codigo As String) As String Implements IFiltros.DescripcionPIL
            Return ""
        End Function

        Public Overridable Function DescripcionFDAV(codigo As String) As String Implements IFiltros.DescripcionFDAV
            Return ""
        End Function

        Public Overridable Function DescripcionFDBB(codigo As String) As String Implements IFiltros.DescripcionFDBB
            Return ""
        End Function
        Public Overridable Function DescripcionFKAL(codigo As String) As String Implements IFiltros.DescripcionFKAL
            Return ""
        End Function

#End Region

        ''' <summary>
        ''' All nine text lists are loaded before CreaTipos, and both steps finish before any row
        ''' can be built, since addLin needs the schema and oTxt reads these lists.
        ''' </summary>
        Public Sub New()
            'INICIAMOS LOS TEXTOS DE FILTROS 
            ChargeTextosFIL("PeldaLix.FiltrosTextosFIL.xml")
            ChargeTextosFKF("PeldaLix.FiltrosTextosFKF.xml")
            ChargeTextosFKU("PeldaLix.FiltrosTextosFKU.xml")
            ChargeTextosFKW("PeldaLix.FiltrosTextosFKW.xml")
            ChargeTextosFDQJ("PeldaLix.FiltrosTextosFDQJ.xml")
            ChargeTextosFPIL("PeldaLix.FiltrosTextosFPIL.xml")
            ChargeTextosFDAV("PeldaLix.FiltrosTextosFDAV.xml")
            ChargeTextosFDBB("PeldaLix.FiltrosTextosFDBB.xml")
            ChargeTextosFKAL("PeldaLix.FiltrosTextosFKAL.xml")
            CreaTipos()
        End Sub


        ''' <summary>
        ''' Overridable hook; the base version does nothing, and nothing in this class adds rows, so
        ''' on a base instance getModelos returns a table with columns but no rows.
        ''' </summary>
        Public Overridable Sub misModelos() Implements IFiltros.misModelos

        End Sub

    End Class
End Namespace
