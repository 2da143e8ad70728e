' Base implementation of IValvulas shared by the valve calculator classes. The constructor creates
' the result list, loads a localized text table from an embedded XML resource when the runtime
' class is named SVAFF or SVAFS, and builds the column schema of dtModelos. The rows follow one
' path: addLin creates a row with that schema, lineaValida normalizes and range-checks its VZU,
' APT and LWA values, and RowToObject turns a row into a ValvulaDTO appended to the list that
' getValvulas returns. The write-only input properties only store values in protected fields for
' derived classes, and oTxt resolves translated texts in the language chosen through Idioma.
Imports System.Reflection
Imports System.Xml.Serialization
Imports System.IO
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.SoldeVo.Valvulas.Datos
Imports BELVOVIA.Calculators.SoldeVo.Textos.DTOs

Namespace Valvulas
Public Class BaseValvulas
    Implements IValvulas

    Protected calGen As New BELVOVIA.Calculators.SoldeVo.calculo.clsGeneral
    ''' <summary>
    ''' Text table filled by one of the ChargeTextos methods. It stays Nothing for any class not
    ''' named SVAFF or SVAFS, and oTxt then returns Nothing for every lookup.
    ''' </summary>
    Dim _xTextos As List(Of TextoDTO)
#Region "Datos"
    'Codigo
    Protected SLdata As DatosValvulas
    Protected dtModelos As DataTable = New DataTable
    Protected Valvulas As New DataSet
    Protected listValvulas As List(Of DTOs.ValvulaDTO)
#End Region

#Region "Atributos"
    Protected miConteo As Integer
    Protected miTotal As Integer
    Protected miMensaje As String
    Protected miTIPO As String
    Protected miNW As Integer
    Protected miNWx As Integer
    Protected miSepara As Double
    Protected miAire As String
    Protected miOpc As String
    Protected miVzu As Integer
    Protected miLwa As Double
    Protected miAPT As Double
    ''' <summary>
    ''' Supported language codes. The first entry, EN, is both the initial language and the fallback
    ''' for any unsupported code.
    ''' </summary>
    Protected lengList As New List(Of String) From {"EN", "DE", "ES", "FR", "HU", "IT", "NL", "PL"}
    ''' <summary>
    ''' This works only because lengList is declared above it: field initializers run in declaration
    ''' order, so lengList already exists when First is read.
    ''' </summary>
    Dim _lengua As String = lengList.First
#End Region
#Region "Propiedades adicionales"
    ''' <summary>
    ''' Idioma a seleccionar con el cual grabará los textos de las bases de datos.
    ''' </summary>
    ''' <value>
    ''' ES - Español,
    ''' DE - Aleman,
    ''' FR - Francés,
    ''' EN - Inglés,
    ''' IT - Italiano,
    ''' PL - Polaco
    ''' </value>
    Protected _xCodigo As String
    Public WriteOnly Property NuevoCodigo As String Implements IValvulas.NuevoCodigo
        Set(value As String)
            _xCodigo = value
        End Set
    End Property
    Public WriteOnly Property Idioma As String Implements IValvulas.Idioma
        Set(value As String)
            ' Contains is case-sensitive, so "XX" and also lowercase "es" both fall back to "EN",
            ' while "ES" is kept as given.
            _lengua = If(lengList.Contains(value), value, lengList.First)
        End Set
    End Property
    Public ReadOnly Property Mensaje As String Implements IValvulas.Mensaje
        Get
            ' Nothing in this class assigns miMensaje, miConteo or miTotal. These getters report
            ' only what derived classes store.
            Return miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador As Integer Implements IValvulas.Contador
        Get
            Return miConteo
        End Get
    End Property
    Public ReadOnly Property Total As Integer Implements IValvulas.Total
        Get
            Return miTotal
        End Get
    End Property
    Public WriteOnly Property TIPO As String Implements IValvulas.TIPO
        Set(value As String)
            miTIPO = value
        End Set
    End Property
    Public WriteOnly Property NWx As Integer Implements IValvulas.NWx
        Set(value As Integer)
            miNWx = value
        End Set
    End Property
    Public WriteOnly Property NW As Integer Implements IValvulas.NW
        Set(value As Integer)
            miNW = value
        End Set
    End Property

    Public WriteOnly Property Separa As Double Implements IValvulas.Separa
        Set(value As Double)
            miSepara = value
        End Set
    End Property
    Public WriteOnly Property Aire As String Implements IValvulas.Aire
        Set(value As String)
            miAire = value
        End Set
    End Property
    Public WriteOnly Property OPC As String Implements IValvulas.OPC
        Set(value As String)
            miOpc = value
        End Set
    End Property

    Public WriteOnly Property VZU As Integer Implements IValvulas.VZU
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    Public WriteOnly Property LWA As Double Implements IValvulas.LWA
        Set(value As Double)
            miLwa = value
        End Set
    End Property
    Public WriteOnly Property APT As Double Implements IValvulas.APT
        Set(value As Double)
            miAPT = value
        End Set
    End Property
#End Region
#Region "METODOS"

    ''' <summary>
    ''' Retorna un listado de Valvulas que cumplen con las opciones del CORE 
    ''' </summary>
    ''' <value>Listado de Válvulas</value>
    Public ReadOnly Property getModelos As DataTable Implements IValvulas.getModelos
        Get
            Return dtModelos
        End Get
    End Property
    ''' <summary>
    ''' Retorna un listado de Valvulas que cumplen con las opciones del CORE 
    ''' </summary>
    ''' <value>Listado de Válvulas</value>
    Public Overridable ReadOnly Property getValvulas As List(Of DTOs.ValvulaDTO) Implements IValvulas.getValvulas
        Get
            ' Returns the same list instance that RowToObject appends to, so a caller holding it
            ' sees rows added later.
            Return listValvulas
        End Get
    End Property
    ''' <summary>
    ''' Returns False instead of throwing whenever any check fails. The APT and LWA clamps further
    ''' down have already been written into the row even when it is then rejected.
    ''' </summary>
    Public Function lineaValida(ByVal linACT As DataRow) As Boolean Implements IValvulas.lineaValida

        Try
            ' Rejects rows whose VZU, APT or LWA cannot be converted to Integer before any
            ' comparison is attempted.
            If Not revisaLineaNumeros(linACT) Then
                Throw New Exception
            End If
            ' Raises small positive values to a minimum while leaving zero and negatives
            ' untouched. For example, an APT of 3 becomes 5 and an LWA of 10 becomes 15.
            If linACT.Item("APT") > 0 And linACT.Item("APT") < 5 Then
                linACT.Item("APT") = 5
            End If
            If linACT.Item("LWA") > 0 And linACT.Item("LWA") < 15 Then
                linACT.Item("LWA") = 15
            End If
            ' And/AndAlso binds tighter than Or, so a zero value skips only the lower-bound test,
            ' while the upper-bound test always applies. Because Or does not short-circuit, both
            ' VZULim elements are read, and a missing limits array ends in the catch, which
            ' returns False.
            If linACT.Item("VZU") <> 0 AndAlso linACT.Item("VZU") < VZULim(0) Or linACT.Item("VZU") > VZULim(1) Then
                Throw New Exception
            End If
            If linACT.Item("APT") <> 0 AndAlso linACT.Item("APT") < AptLim(0) Or linACT.Item("APT") > AptLim(1) Then
                Throw New Exception
            End If
            If linACT.Item("LWA") <> 0 AndAlso linACT.Item("LWA") < LwaLim(0) Or linACT.Item("LWA") > LwaLim(1) Then
                Throw New Exception
            End If
            ' A value of -1000000 that passes the limit checks is stored as 0.
            If linACT.Item("VZU") = -1000000 Then linACT.Item("VZU") = 0
            If linACT.Item("APT") = -1000000 Then linACT.Item("APT") = 0
            If linACT.Item("LWA") = -1000000 Then linACT.Item("LWA") = 0
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
        Try

            ' The Integer conversion throws for values that cannot convert, such as DBNull or
            ' non-numeric text, and the catch turns that into False.
            If Not LegacyVisualBasicExtensions.IsNumeric(CType(linACT.Item("VZU"), Integer)) Then Throw New Exception
            If Not LegacyVisualBasicExtensions.IsNumeric(CType(linACT.Item("APT"), Integer)) Then Throw New Exception
            If Not LegacyVisualBasicExtensions.IsNumeric(CType(linACT.Item("LWA"), Integer)) Then Throw New Exception
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Defines the schema that addLin and RowToObject address by column name. Renaming a column
    ''' here requires the same change in both methods.
    ''' </summary>
    Private Sub CreaTipos()
        dtModelos.TableName = "Valvulas"
        dtModelos.Columns.Add("TIPO", GetType(String))
        dtModelos.Columns.Add("NW", GetType(Integer))
        dtModelos.Columns.Add("SEPARA", GetType(Double))
        dtModelos.Columns.Add("OPCIONES", GetType(String))
        dtModelos.Columns.Add("AIRE", GetType(String))
        dtModelos.Columns.Add("VZU", GetType(Integer))
        dtModelos.Columns.Add("LWA", GetType(Double))
        dtModelos.Columns.Add("LP10A", GetType(Integer))
        dtModelos.Columns.Add("APT", GetType(Double))
        dtModelos.Columns.Add("F63str", GetType(Integer))
        dtModelos.Columns.Add("F125str", GetType(Integer))
        dtModelos.Columns.Add("F250str", GetType(Integer))
        dtModelos.Columns.Add("F500str", GetType(Integer))
        dtModelos.Columns.Add("F1000str", GetType(Integer))
        dtModelos.Columns.Add("F2000str", GetType(Integer))
        dtModelos.Columns.Add("F4000str", GetType(Integer))
        dtModelos.Columns.Add("F8000str", GetType(Integer))

        dtModelos.Columns.Add("PRECIO", GetType(Double))
        dtModelos.Columns.Add("PG", GetType(String))
        dtModelos.Columns.Add("DLLVERSION", GetType(String))
        dtModelos.Columns.Add("CODIGO", GetType(String))
        dtModelos.Columns.Add("TEXTO", GetType(String))
        dtModelos.Columns.Add("DC_TEXTO", GetType(String))

        ' Commits the schema so the table starts with no pending changes.
        dtModelos.AcceptChanges()

    End Sub
    ''' <summary>
    ''' The parameter shadows the field of the same name. NewRow only creates a detached row that
    ''' follows the table's schema, so the caller must still add it to the table's Rows.
    ''' </summary>
    Public Function addLin(ByRef dtModelos As DataTable) As DataRow Implements IValvulas.addLin
        Dim li = dtModelos.NewRow
        ' Every column gets a non-null default, so RowToObject's conversions do not hit DBNull on
        ' a fresh row.
        li.Item("TIPO") = ""
        li.Item("NW") = 0
        li.Item("SEPARA") = 0
        li.Item("AIRE") = ""
        li.Item("OPCIONES") = ""
        li.Item("VZU") = 0
        li.Item("APT") = 0
        li.Item("LWA") = 0
        li.Item("LP10A") = 0
        li.Item("F63str") = 0
        li.Item("F125str") = 0
        li.Item("F250str") = 0
        li.Item("F500str") = 0
        li.Item("F1000str") = 0
        li.Item("F2000str") = 0
        li.Item("F4000str") = 0
        li.Item("F8000str") = 0

        li.Item("PRECIO") = 0
        li.Item("PG") = ""
        li.Item("DLLVERSION") = ""
        li.Item("CODIGO") = ""
        li.Item("TEXTO") = ""
        li.Item("DC_TEXTO") = ""
        ' Overwrites the earlier empty value, so the row ends up carrying the version of the
        ' assembly that defines the runtime class.
        li.Item("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString

        Return li
    End Function

    ''' <summary>
    ''' Emula a AddLinea de Válvulas
    ''' </summary>
    ''' <param name="l">'Linea de registro de la BD</param>
    Public Overridable Sub RowToObject(ByVal l As DataRow) Implements IValvulas.RowToObject

        ' Any failure, such as a missing column or a value that does not convert to the DTO
        ' property type, is swallowed, so that row is silently left out of listValvulas.
        Try
            Dim objValvula = New BELVOVIA.Calculators.SoldeVo.Valvulas.DTOs.ValvulaDTO
            objValvula.TIPO = l.Item("TIPO")
            objValvula.NW = l.Item("NW")
            objValvula.SEPARA = l.Item("SEPARA")
            objValvula.AIRE = l.Item("AIRE")
            objValvula.OPCIONES = l.Item("OPCIONES")
            objValvula.VZU = l.Item("VZU")
            objValvula.APT = l.Item("APT")
            objValvula.LWA = l.Item("LWA")
            objValvula.LP10A = l.Item("LP10A")
            objValvula.F63str = l.Item("F63str")
            objValvula.F125str = l.Item("F125str")
            objValvula.F250str = l.Item("F250str")
            objValvula.F500str = l.Item("F500str")
            objValvula.F1000str = l.Item("F1000str")
            objValvula.F2000str = l.Item("F2000str")
            objValvula.F4000str = l.Item("F4000str")
            objValvula.F8000str = l.Item("F8000str")
            objValvula.PRECIO = l.Item("PRECIO")
            objValvula.PG = l.Item("PG")
            objValvula.DLLVERSION = l.Item("DLLVERSION")
            objValvula.CODIGO = l.Item("CODIGO")
            objValvula.TEXTO = l.Item("TEXTO")
            objValvula.DC_TEXTO = l.Item("DC_TEXTO")
            ' listValvulas is created in the constructor, so this Add always has a target.
            listValvulas.Add(objValvula)
        Catch ex As Exception
        End Try

    End Sub
    Public Function cuadroFN(tipo As String) As List(Of BELVOVIA.Calculators.SoldeVo.Valvulas.CuadroFN.DTOs.ObjCuadroFn) Implements IValvulas.cuadroFN
        Try
            ' Builds the function-table service for the given type and returns its cuadros. Any
            ' failure is rethrown to the caller.
            Dim cFn As New BELVOVIA.Calculators.SoldeVo.Valvulas.CuadroFN.Services.CamposFuncion(tipo)
            Return cFn.cuadros
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    'Leer Descripcion del CODIGO
    Public Overridable Function Descripcion(codigo As String) As String Implements IValvulas.Descripcion
        ' The base class has no code descriptions and returns an empty text. Derived classes
        ' override this to supply one.
        Return ""
    End Function
    ''' <summary>
    ''' Carga el archive de Textos SVAFF para cada uno de los idiomas
    ''' </summary>
    ''' <param name="File">Descripción de File</param>
    ''' <remarks></remarks>
    Private Sub ChargeTextosSVAFF(File As String)
        ' GetManifestResourceStream returns Nothing for an unknown resource name, and the
        ' StreamReader constructor then throws. That exception escapes through the constructor
        ' that called this method.
        Using fs As New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(File))
            Dim xmlDoc As New XmlSerializer(GetType(SVAFFTextosDTO(Of TextoDTO)))
            ' Replaces any previously loaded text table with the one just deserialized.
            _xTextos = CType(xmlDoc.Deserialize(fs), SVAFFTextosDTO(Of TextoDTO)).TextosList
        End Using
    End Sub

    ''' <summary>
    ''' Carga el archive de Textos SVAFS para cada uno de los idiomas
    ''' </summary>
    ''' <param name="File">Descripción de File</param>
    ''' <remarks></remarks>
    Private Sub ChargeTextosSVAFS(File As String)
        Using fs As New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(File))
            Dim xmlDoc As New XmlSerializer(GetType(SVAFSTextosDTO(Of TextoDTO)))
            _xTextos = CType(xmlDoc.Deserialize(fs), SVAFSTextosDTO(Of TextoDTO)).TextosList
        End Using
    End Sub

    ''' <summary>
    ''' Buscar los textos en la BD
    ''' </summary>
    ''' <param name="Var">Parámetro</param>
    ''' <param name="Opc">Texto Parametrizado</param>
    ''' <returns>Texto</returns>
    Friend Function oTxt(Var As String, Optional Opc As String = "--") As String
        Try

            ' Single demands exactly one match. No match, several matches, a missing table, or a
            ' Nothing field in any entry all end in the catch and return Nothing. Only the stored
            ' values are trimmed, while the comparison ignores case for all three fields. For
            ' example, Var "Caudal" with default Opc "--" matches a stored " caudal " with Opc
            ' "--" in the current language.
            Return _xTextos.Single(Function(txt) txt.Idioma.Trim.Equals(_lengua, StringComparison.InvariantCultureIgnoreCase) And
                                   txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) And
                                   txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region

#Region "PROPIEDADES"
    ''' <summary>
    ''' Each array holds the lower bound at index 0 and the upper bound at index 1, as read by
    ''' lineaValida. They must be set before validating rows.
    ''' </summary>
    Public Property VZULim As Integer() Implements IValvulas.VZULim
    Public Property AptLim As Integer() Implements IValvulas.AptLim
    Public Property LwaLim As Integer() Implements IValvulas.LwaLim
#End Region
    Sub New()
        listValvulas = New List(Of DTOs.ValvulaDTO)
        Dim classN = Me.GetType.Name
        ' Dispatch uses the runtime type name, so only derived classes named exactly SVAFF or
        ' SVAFS load texts. This runs before the derived constructor's own body.
        If classN = "SVAFF" Then
            ChargeTextosSVAFF("BELVOVIA.Calculators.SoldeVo.ValvulasTextosSVAFF.xml")
        ElseIf classN = "SVAFS" Then
            ChargeTextosSVAFS("BELVOVIA.Calculators.SoldeVo.ValvulasTextosSVAFS.xml")
        End If
        ' Runs after the texts load, so a missing resource throws before the table schema is
        ' built.
        CreaTipos()
    End Sub
    ''' <summary>
    ''' In the base class this leaves dtModelos with its schema and no rows.
    ''' </summary>
    Public Overridable Sub misModelos() Implements IValvulas.misModelos
        'Debe ser sobreescrito en las clases derivadas
    End Sub

End Class
End Namespace
