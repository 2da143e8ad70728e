' Serves as the base for product-combination calculators. It holds input parameters given through
' write-only properties, builds the schema of a model table, checks candidate rows against
' per-field limit arrays, and builds product codes and localized descriptions. The constructor
' loads the texts for the default language and creates the table columns. Callers then set
' `Idioma`, the inputs and the limit arrays. Derived classes fill `dtModelos` in `misModelos`,
' taking rows from `addLin` and accepting them through `lineaValida`. They build each row's code
' and text with `creaCodigo`, `creaCodigoSK`, `sacaTexto` and `sacaTextoSK`, which read fragments
' through `busTexto` from the shared `_textos` table.
Option Explicit On
Option Infer Off
Imports System.ComponentModel
Imports BELVOVIA.Calculators.Extensions

Namespace Combi
Public Class clsBaseCombi
    Implements ICombi

#Region "Clases"
    Protected calGen As New calculo.clsGeneral
    Protected SLtexto As New datos.clsSacaTextosCombis
    Protected SLdata As datos.clsSacaDatosCombis

    ''' <summary>
    ''' Its columns are created once by CreaTipos in the constructor. It is handed out by getModelos
    ''' as the same instance, so callers see rows added later.
    ''' </summary>
    Protected dtModelos As New DataTable  ' tabla con modelos de splits
    Protected COMBIS As New DataSet
#End Region

#Region "Variables "
    ''' <summary>
    ''' Exposed through Contador and Total; nothing in this class assigns them, so they read 0
    ''' unless a derived class sets them.
    ''' </summary>
    Protected miConteo As Integer
    Protected miTotal As Integer

    ''' <summary>
    ''' Returned as-is by Mensaje; this class never writes it.
    ''' </summary>
    Protected miMensaje As String ' mensaje de error de los calculos

    Protected miTIPO As String

#Region "Ventilador"
    Protected miNW As Integer
    Protected miNWx As Integer
#End Region

#Region "Sonido"
    Protected miVk As Double
#End Region
#Region "Aire Caudal"
    Protected miAire As String
    Protected miVzu, miVab As Integer
    Protected miLwa, miAPTzu, miAPTab As Double
    Protected miX, miY, miVMAX As Double
    Protected miATK, miXKR, miATH, miI, miTV As Double
#End Region

    ''' <summary>
    ''' Stored only by limitesVS; not read in this class.
    ''' </summary>
    Protected limVs() As Integer
    ''' <summary>
    ''' Starts False and is exposed by VolumenMal; this class never changes it.
    ''' </summary>
    Protected vMal As Boolean = False
#End Region
#Region "Textos / Cabeceras / Codigos"
    ''' <summary>
    ''' Text table queried by busTexto through its var, opc and texto columns. The constructor and
    ''' the Idioma setter replace it whole.
    ''' </summary>
    Private _textos As New DataTable
    ''' <summary>
    ''' Lista de idiomas disponibles para la DLL
    ''' </summary>
    ''' <remarks></remarks>
    Protected lengList As New List(Of String)(New String() {"EN", "DE", "ES", "FR", "HU", "IT", "NL", "PL"})
    ''' <summary>
    ''' Field initializers run before the constructor body, so the constructor always loads texts
    ''' for "EN", the first list entry.
    ''' </summary>
    Private _lengua As String = lengList.First
    ''' <summary>
    ''' Only stored through NuevoCodigo; nothing in this class reads it.
    ''' </summary>
    Protected _xCodigo As String
#End Region
#Region "Propiedades"
#Region "Codigos"
    Public WriteOnly Property NuevoCodigo As String Implements ICombi.NuevoCodigo
        Set(value As String)
            _xCodigo = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Funcion que carga los textos de la lengua seleccionada.
    ''' </summary>
    ''' <value>EN/DE/ES/FR/HU/IT/NL/PL</value>
    ''' <remarks></remarks>
    Public WriteOnly Property Idioma As String Implements ICombi.Idioma
        Set(value As String)
            ' An unsupported code falls back to the first language, so "PT" becomes "EN".
            _lengua = If(lengList.Contains(value), value, lengList.First)
            ' GetType returns the runtime type, so a derived class whose full name contains
            ' COMBIDSC loads its own text set. If the chosen language has no rows for that set,
            ' English texts are used instead.
            If (Me.GetType.ToString.Contains("COMBIDSC")) Then
                _textos = If(SLtexto.sacaTextos("COMBIDSC", _lengua).Rows.Count = 0, SLtexto.sacaTextos("COMBIDSC", "EN"), SLtexto.sacaTextos("COMBIDSC", _lengua))
            Else
                ' The general text set has no English fallback here; a language with no rows
                ' leaves _textos empty, and busTexto then returns Nothing for every lookup.
                _textos = SLtexto.sacaTextos("", _lengua)
            End If
        End Set
    End Property


    Public ReadOnly Property VolumenMal As Boolean Implements ICombi.VolumenMal
        Get
            Return Me.vMal
        End Get
    End Property
    Public ReadOnly Property Mensaje As String Implements ICombi.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador As Integer Implements ICombi.Contador
        Get
            Return Me.miConteo
        End Get
    End Property
    Public ReadOnly Property Total As Integer Implements ICombi.Total
        Get
            Return Me.miTotal
        End Get
    End Property

#Region "Ventilador"
    Public WriteOnly Property TIPO As String Implements ICombi.TIPO
        Set(value As String)
            miTIPO = value
        End Set
    End Property
    Public WriteOnly Property NWx As Integer Implements ICombi.NWx
        Set(value As Integer)
            miNWx = value
        End Set
    End Property
    Public WriteOnly Property NW As Integer Implements ICombi.NW
        Set(value As Integer)
            miNW = value
        End Set
    End Property
#End Region

#Region "Aire Caudal"
    Public WriteOnly Property Aire As String Implements ICombi.Aire
        Set(value As String)
            miAire = value
        End Set
    End Property
    Public WriteOnly Property VZU As Integer Implements ICombi.VZU
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    Public WriteOnly Property VAB As Integer Implements ICombi.VAB
        Set(value As Integer)
            miVab = value
        End Set
    End Property
    Public WriteOnly Property LWA As Double Implements ICombi.LWA
        Set(value As Double)
            miLwa = value
        End Set
    End Property
    Public WriteOnly Property APTzu As Double Implements ICombi.APTzu
        Set(value As Double)
            miAPTzu = value
        End Set
    End Property
    Public WriteOnly Property APTab As Double Implements ICombi.APTab
        Set(value As Double)
            miAPTab = value
        End Set
    End Property
    Public WriteOnly Property X As Double Implements ICombi.X
        Set(value As Double)
            miX = value
        End Set
    End Property
    Public WriteOnly Property Y As Double Implements ICombi.Y
        Set(value As Double)
            miY = value
        End Set
    End Property
    Public WriteOnly Property Vmax As Double Implements ICombi.Vmax
        Set(value As Double)
            miVMAX = value
        End Set
    End Property
    Public WriteOnly Property Atk As Double Implements ICombi.Atk
        Set(value As Double)
            miATK = value
        End Set
    End Property
    Public WriteOnly Property Xkr As Double Implements ICombi.Xkr
        Set(value As Double)
            miXKR = value
        End Set
    End Property
    Public WriteOnly Property Ath As Double Implements ICombi.Ath
        Set(value As Double)
            miATH = value
        End Set
    End Property
    Public WriteOnly Property I As Double Implements ICombi.I
        Set(value As Double)
            miI = value
        End Set
    End Property
    Public WriteOnly Property Tv As Double Implements ICombi.Tv
        Set(value As Double)
            miTV = value
        End Set
    End Property
#End Region

#Region "Sonido"
    Public WriteOnly Property limitesVS As Integer() Implements ICombi.limitesVS
        Set(value As Integer())
            limVs = value
        End Set
    End Property

#End Region
#Region "modelos"
    Public ReadOnly Property getModelos As DataTable Implements ICombi.getModelos
        Get
            Return dtModelos
        End Get
    End Property
#End Region
#End Region

#Region "Limites Canales auto"
    ''' <summary>
    ''' Each limit array is read by lineaValida as index 0 = lower bound and index 1 = upper bound.
    ''' Any array it reads must be set first; a Nothing array throws inside lineaValida's Try, and
    ''' the row is rejected.
    ''' </summary>
    Public Property VZULim As Integer() Implements ICombi.VZULim
    Public Property VABLim As Integer() Implements ICombi.VABLim
    Public Property LwaLim As Integer() Implements ICombi.LwaLim
    Public Property AptZuLim As Integer() Implements ICombi.AptZuLim
    Public Property AptAbLim As Integer() Implements ICombi.AptAbLim
    Public Property XLim As Double() Implements ICombi.XLim
    Public Property YLim As Double() Implements ICombi.YLim
    Public Property VmaxLim As Double() Implements ICombi.VmaxLim
    Public Property AthLim As Double() Implements ICombi.AthLim
    Public Property AtkLim As Double() Implements ICombi.AtkLim
    Public Property XkrLim As Double() Implements ICombi.XkrLim
    Public Property YhLim As Double() Implements ICombi.YhLim
    Public Property ILim As Double() Implements ICombi.ILim
    Public Property TvLim As Double() Implements ICombi.TvLim

    ''' <summary>
    ''' Checks a candidate row and mutates it in place. It raises small values, applies the range
    ''' checks, turns the -1000000 marker into zero and fills VMIT. Any exception, such as a missing
    ''' column or a DBNull comparison, returns False instead of propagating.
    ''' </summary>
    Public Function lineaValida(linACT As DataRow) As Boolean Implements ICombi.lineaValida
        Try
            ' A field that cannot be converted to Integer rejects the row before any value is
            ' changed.
            If Not revisaLineaNumeros(linACT) Then Return False

            ' Positive values below the floor are raised to it, so APTzu 3 becomes 5. Zero and
            ' negative values are left alone. This runs before the range checks, so the raised
            ' value is the one that gets checked.
            If linACT("APTzu") > 0 And linACT("APTzu") < 5 Then linACT("APTzu") = 5
            If linACT("APTab") > 0 And linACT("APTab") < 5 Then linACT("APTab") = 5
            ' Sound levels get a floor of 15 instead of 5; LWAzu 10 becomes 15.
            If linACT("LWAzu") > 0 And linACT("LWAzu") < 15 Then linACT("LWAzu") = 15
            If linACT("LWAab") > 0 And linACT("LWAab") < 15 Then linACT("LWAab") = 15
            If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15

            ' Zero skips the lower bound but is still compared with the upper bound. With VZULim
            ' {100, 500}: 0 passes, 50 fails and 600 fails. The marker -1000000 is nonzero, so it
            ' passes only if the lower bound is at or below it. The remaining lines of this first
            ' group check LWAzu and LWAab against the shared LwaLim pair.
            If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then Return False
            If (linACT("VAB") <> 0 AndAlso linACT("VAB") < VABLim(0)) Or linACT("VAB") > VABLim(1) Then Return False
            If (linACT("LWAzu") <> 0 AndAlso linACT("LWAzu") < LwaLim(0)) Or linACT("LWAzu") > LwaLim(1) Then Return False
            If (linACT("LWAab") <> 0 AndAlso linACT("LWAab") < LwaLim(0)) Or linACT("LWAab") > LwaLim(1) Then Return False
            If (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then Return False
            If (linACT("APTzu") <> 0 AndAlso linACT("APTzu") < AptZuLim(0)) Or linACT("APTzu") > AptZuLim(1) Then Return False
            If (linACT("APTab") <> 0 AndAlso linACT("APTab") < AptAbLim(0)) Or linACT("APTab") > AptAbLim(1) Then Return False
            ' X, Y and VMAX follow a stricter pattern: zero skips both bounds, and any other value
            ' must lie within the pair. With XLim {1.0, 3.0}, the value 0.5 fails.
            If (linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1))) Then Return False
            If (linACT("Y") <> 0 AndAlso (linACT("Y") < YLim(0) Or linACT("Y") > YLim(1))) Then Return False
            If (linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1))) Then Return False

            ' These four fields follow the same rule as VZU, so zero skips only the lower bound.
            If (linACT("ATK") <> 0 AndAlso linACT("ATK") < AtkLim(0)) Or linACT("ATK") > AtkLim(1) Then Return False
            If (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then Return False
            If (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then Return False
            If (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then Return False

            ' Runs only after every range check has passed, so a marker value that survived
            ' validation is stored as zero.
            If linACT("VZU") = -1000000 Then linACT("VZU") = 0
            If linACT("VAB") = -1000000 Then linACT("VAB") = 0
            If linACT("LWA") = -1000000 Then linACT("LWA") = 0
            If linACT("LWAzu") = -1000000 Then linACT("LWAzu") = 0
            If linACT("LWAab") = -1000000 Then linACT("LWAab") = 0
            If linACT("APTzu") = -1000000 Then linACT("APTzu") = 0
            If linACT("APTab") = -1000000 Then linACT("APTab") = 0
            If linACT("X") = -1000000 Then linACT("X") = 0
            If linACT("Y") = -1000000 Then linACT("Y") = 0
            If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0
            If linACT("ATK") = -1000000 Then linACT("ATK") = 0
            If linACT("XKR") = -1000000 Then linACT("XKR") = 0
            If linACT("I") = -1000000 Then linACT("I") = 0
            If linACT("TV") = -1000000 Then linACT("TV") = 0

            ' VMIT is derived as half of a positive VMAX: VMAX 4.0 gives VMIT 2.0. Zero or
            ' negative VMAX gives 0.
            linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CInt is the real gate here. Text or DBNull that cannot be converted, or a value outside the
    ''' Integer range, throws and lands in the Catch as False. Fractional values are rounded by CInt
    ''' before the IsNumeric extension is applied.
    ''' </summary>
    Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
        Try
            If Not CInt(linACT("VZU")).IsNumeric Then Return False
            If Not CInt(linACT("VAB")).IsNumeric Then Return False
            If Not CInt(linACT("LWAzu")).IsNumeric Then Return False
            If Not CInt(linACT("LWAab")).IsNumeric Then Return False
            If Not CInt(linACT("LWA")).IsNumeric Then Return False
            If Not CInt(linACT("APTzu")).IsNumeric Then Return False
            If Not CInt(linACT("APTab")).IsNumeric Then Return False
            If Not CInt(linACT("Y")).IsNumeric Then Return False
            If Not CInt(linACT("X")).IsNumeric Then Return False
            If Not CInt(linACT("VMAX")).IsNumeric Then Return False

            If Not CInt(linACT("ATK")).IsNumeric Then Return False
            If Not CInt(linACT("XKR")).IsNumeric Then Return False
            If Not CInt(linACT("I")).IsNumeric Then Return False
            If Not CInt(linACT("TV")).IsNumeric Then Return False

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Metodos"

    ''' <summary>
    ''' Rutina que crea los tipos (columnas) 
    ''' para el datatable de modelos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreaTipos()
        ' The column names and types must match the ones addLin fills and lineaValida reads. A
        ' renamed column makes those lookups throw.
        dtModelos.TableName = "COMBIS"
        dtModelos.Columns.Add("MODELO", GetType(String))
        dtModelos.Columns.Add("NW", GetType(Integer))
        dtModelos.Columns.Add("L", GetType(Integer))
        dtModelos.Columns.Add("AIRE", GetType(String))
        dtModelos.Columns.Add("VZU", GetType(Integer))
        dtModelos.Columns.Add("VAB", GetType(Integer))
        dtModelos.Columns.Add("LWA", GetType(Integer))
        dtModelos.Columns.Add("LWAzu", GetType(Integer))
        dtModelos.Columns.Add("LWAab", GetType(Integer))
        dtModelos.Columns.Add("APTzu", GetType(Integer))
        dtModelos.Columns.Add("APTab", GetType(Integer))
        dtModelos.Columns.Add("X", GetType(Double))
        dtModelos.Columns.Add("Y", GetType(Double))
        dtModelos.Columns.Add("VMAX", GetType(Double))
        dtModelos.Columns.Add("VMIT", GetType(Double))
        dtModelos.Columns.Add("ATH", GetType(Double))
        dtModelos.Columns.Add("ATK", GetType(Double))
        dtModelos.Columns.Add("XKR", GetType(Double))
        dtModelos.Columns.Add("YH", GetType(Double))
        dtModelos.Columns.Add("I", GetType(Double))
        dtModelos.Columns.Add("TV", GetType(Double))
        dtModelos.Columns.Add("TEMPERATURA", GetType(String))
        dtModelos.Columns.Add("RANURAS", GetType(String))
        dtModelos.Columns.Add("LAMAS", GetType(String))
        dtModelos.Columns.Add("PLACA", GetType(String))
        dtModelos.Columns.Add("SAKCOMPUERTA", GetType(String))
        dtModelos.Columns.Add("SAKJUNTA", GetType(String))
        dtModelos.Columns.Add("SAKBOCA", GetType(String))
        dtModelos.Columns.Add("PRECIO", GetType(Double))
        dtModelos.Columns.Add("PG", GetType(String))
        dtModelos.Columns.Add("DLLVERSION", GetType(String))
        dtModelos.Columns.Add("CODIGO", GetType(String))
        dtModelos.Columns.Add("TEXTO", GetType(String))
        dtModelos.Columns.Add("SK_CODIGO", GetType(String))
        dtModelos.Columns.Add("SK_TEXTO", GetType(String))

        ' Marks the schema as the baseline, with no pending changes at the start.
        dtModelos.AcceptChanges()
    End Sub
    ''' <summary>
    ''' Crea la nueva fila para añadir, previo a añadir al datatable
    ''' </summary>
    ''' <param name="dtModelos"></param>
    ''' <returns>La nueva fila</returns>
    ''' <remarks></remarks>
    Public Function addLin(ByRef dtModelos As DataTable) As DataRow Implements ICombi.addLin
        ' Builds a detached row from the schema of the table passed in, which shadows the field of
        ' the same name. The row is not added, so the caller must call Rows.Add. Every column gets
        ' a non-null default, so the numeric comparisons in lineaValida never meet DBNull on a
        ' fresh row.
        Dim nLin As DataRow
        nLin = dtModelos.NewRow     '' crear nueva fila
        nLin("MODELO") = ""
        nLin("NW") = 0
        nLin("L") = 0
        nLin("AIRE") = ""
        nLin("VZU") = 0
        nLin("VAB") = 0
        nLin("LWA") = 0
        nLin("LWAzu") = 0
        nLin("LWAab") = 0
        nLin("APTzu") = 0
        nLin("APTab") = 0
        nLin("X") = 0
        nLin("Y") = 0
        nLin("VMAX") = 0
        nLin("VMIT") = 0
        nLin("ATH") = 0
        nLin("ATK") = 0
        nLin("XKR") = 0
        nLin("YH") = 0
        nLin("I") = 0
        nLin("TV") = 0
        nLin("LAMAS") = ""
        nLin("PLACA") = ""
        nLin("RANURAS") = ""
        nLin("TEMPERATURA") = ""
        nLin("SAKCOMPUERTA") = ""
        nLin("SAKJUNTA") = ""
        nLin("SAKBOCA") = ""
        nLin("PRECIO") = 0
        nLin("PG") = ""
        ' GetType is the runtime type, so a derived class defined in another assembly records that
        ' assembly's version.
        nLin("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
        nLin("CODIGO") = ""
        nLin("TEXTO") = ""
        nLin("SK_CODIGO") = ""
        nLin("SK_TEXTO") = ""

        Return nLin
    End Function

    ''' <summary>
    ''' Creamos la cuadricula de las funciones
    ''' </summary>
    ''' <returns>
    ''' Lista de objetos de tipo objCuadroFn con los diferentes
    ''' rangos o listas para cada columna
    ''' </returns>
    ''' <remarks></remarks>
    Public Function cuadroFN(tipo As String) As List(Of comun.DTOs.objCuadroFn) Implements ICombi.cuadroFN
        Try
            ' Builds the function grid for the given tipo and returns its cuadros list as-is.
            Dim ct As New datos.clsCamposFuncionCombis(tipo)

            Return ct.cuadros
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ' Creamos el código de cada producto
    Protected Overridable Function creaCodigo(l As DataRow) As String
        ' Joins the fields with hyphens. For example, MODELO COMBIDQJ, NW 200, LAMAS "A" and PLACA
        ' "B" gives "COMBIDQJ-200-A-B". COMBIPIL leaves out LAMAS. Any other model returns
        ' Nothing, so derived classes are expected to override this.
        Select Case (l("MODELO"))
            Case "COMBIDQJ"
                Return String.Format("{0}-{1}-{2}-{3}",
                                     l("MODELO"),
                                     l("NW"),
                                     l("LAMAS"),
                                     l("PLACA"))
            Case "COMBIPIL"
                Return String.Format("{0}-{1}-{2}", l("MODELO"), l("NW"), l("PLACA"))
        End Select
        Return Nothing
    End Function

    Protected Overridable Function creaCodigoSK(l As DataRow) As String
        Select Case (l("MODELO"))
            Case "COMBIDQJ"
                ' Uses the fixed prefix "SAKC" plus the model name with "COMBI" removed. For
                ' example, COMBIPIL with NW 300, SAKCOMPUERTA "X" and SAKJUNTA "Y" gives
                ' "SAKC-PIL-300-X-Y". Both models use the same format.
                Return String.Format("{0}-{1}-{2}-{3}-{4}",
                                     "SAKC", l("MODELO").ToString.Replace("COMBI", ""),
                                     l("NW"),
                                     l("SAKCOMPUERTA"),
                                     l("SAKJUNTA"))
            Case "COMBIPIL"
                Return String.Format("{0}-{1}-{2}-{3}-{4}",
                                     "SAKC", l("MODELO").ToString.Replace("COMBI", ""),
                                     l("NW"),
                                     l("SAKCOMPUERTA"),
                                     l("SAKJUNTA"))

        End Select
        Return Nothing
    End Function

    Protected Overridable Function sacaTexto(l As DataRow) As String
        Dim texto As String = ""
        ' Joins localized fragments with " | " and puts the model name into the [MODELO]
        ' placeholder of the TIPO text. Each other fragment is looked up with the row's value as
        ' opc. Unknown models return an empty string, unlike creaCodigo, which returns Nothing.
        Select Case (l("MODELO"))
            Case "COMBIDQJ"
                texto = String.Format("{0} | {1} | {2} | {3}",
                                     busTexto("TIPO").Replace("[MODELO]", "COMBIDQJ"),
                                      busTexto("NW", CStr(l("NW"))),
                                      busTexto("LAMAS", CStr(l("LAMAS"))),
                                      busTexto("PLACA", CStr(l("PLACA"))))

            Case "COMBIPIL"
                texto = String.Format("{0} | {1} | {2}",
                                     busTexto("TIPO").Replace("[MODELO]", "COMBIPIL"),
                                        busTexto("NW", CStr(l("NW"))),
                                        busTexto("PLACA", CStr(l("PLACA"))))
        End Select
        Return texto
    End Function
    Protected Overridable Function sacaTextoSK(l As DataRow) As String
        Dim texto As String = ""
        Select Case (l("MODELO"))
            Case "COMBIDQJ"
                ' Same layout as sacaTexto, but it starts from the SAK text and uses the
                ' SAKCOMPUERTA and SAKJUNTA fragments instead of LAMAS and PLACA.
                texto = String.Format("{0} | {1} | {2} | {3}",
                                     busTexto("SAK").Replace("[MODELO]", "COMBIDQJ"),
                                      busTexto("NW", CStr(l("NW"))),
                                      busTexto("SAKCOMPUERTA", CStr(l("SAKCOMPUERTA"))),
                                      busTexto("SAKJUNTA", CStr(l("SAKJUNTA"))))

            Case "COMBIPIL"
                texto = String.Format("{0} | {1} | {2} | {3}",
                                          busTexto("SAK").Replace("[MODELO]", "COMBIPIL"),
                                      busTexto("NW", CStr(l("NW"))),
                                      busTexto("SAKCOMPUERTA", CStr(l("SAKCOMPUERTA"))),
                                      busTexto("SAKJUNTA", CStr(l("SAKJUNTA"))))
        End Select
        Return texto
    End Function

    Public Overridable Function Descripcion(codigo As String) As String Implements ICombi.Descripcion
        ' The base version has no description and returns Nothing until a derived class overrides
        ' it.
        Return Nothing
    End Function
    Protected Overridable Function sacaTextoDC(l As DataRow) As String
        ' The base version returns Nothing; derived classes supply the text.
        Return Nothing
    End Function

    Friend Function busTexto(var As String, Optional opc As String = "--") As String
        ' Filters _textos on both var and opc. Single quotes are doubled so the filter expression
        ' stays valid: var O'X becomes 'O''X'. A null argument is treated as an empty string.
        ' Entries without an option are matched through the default opc "--".
        Dim líneasT() As DataRow = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", If(var, "").Replace("'", "''"), If(opc, "").Replace("'", "''")))
        ' Returns text only on exactly one match. No match or several matches give Nothing.
        If líneasT.Length = 1 Then
            Return CStr(líneasT(0)("texto"))
        End If
        Return Nothing
    End Function

    Public Sub New()
        '' preparamos los textos con la lengua seleccionada
        If (Me.GetType.ToString.Contains("COMBIDSC")) Then
            ' Unlike the Idioma setter, this load has no English fallback, although _lengua is
            ' already "EN" at this point.
            _textos = SLtexto.sacaTextos("COMBIDSC", _lengua)
        Else
            _textos = SLtexto.sacaTextos("", _lengua)
        End If
        ' Runs once per instance. A second call would throw, because the column names already
        ' exist in dtModelos.
        CreaTipos()

    End Sub
    ''' <summary>
    ''' Empty hook; derived classes fill dtModelos here, using addLin, lineaValida and the code and
    ''' text builders.
    ''' </summary>
    Public Overridable Sub misModelos() Implements ICombi.misModelos
    End Sub

#End Region
End Class

End Namespace
