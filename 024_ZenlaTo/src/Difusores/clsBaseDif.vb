' Base class for diffuser selection calculators. It stores the caller's inputs and the [lower,
' upper] limit pairs, builds the result table schema, and loads a localized text table chosen by
' the runtime type name. Result rows are created with addLin and checked by lineaValida, which
' clamps and range-checks the values and derives VMIT. RowToObject then turns each row into an
' objDifusor appended to listDifusores, which callers read through getDifusores. Derived classes
' fill in the behaviour through the overridable members misModelos, CreaCodigo, SacaTexto,
' SacaTextoDC, Descripcion, RowToObject and getDifusores.
Imports BELVOVIA.Calculators.Extensions
Imports ZenlaTo.datos
Imports ZenlaTo.calculo
Imports ZenlaTo.DifusoresComun
Namespace Difusores
    ''' <summary>
    ''' Derived classes are told apart only by their exact runtime type name (see the constructor
    ''' and Idioma). Renaming a derived class therefore changes which text table it receives.
    ''' </summary>
    Public Class clsBaseDif
        Implements IDifusores

        Protected difPol As New clsDifPol
        ''' <summary>
        ''' Backs the miRedondeo, DBA and interpolar wrappers at the end of the class, so derived
        ''' code can call them without naming this object.
        ''' </summary>
        Protected calGen As New clsGeneral
        ''' <summary>
        ''' Created by a field initializer, which runs before the constructor body, so it is already
        ''' available when the constructor calls sacaTextos.
        ''' </summary>
        Protected SLtexto As New clsSacaTextos
        Protected SLdata As datos.clsSacaDatosDifusores
        ''' <summary>
        ''' Starts with no columns; CreaTipos adds the full schema once in the constructor.
        ''' getModelos hands out this same instance, so rows added by callers stay in it.
        ''' </summary>
        Protected dtModelos As New DataTable
        Protected Difusores As New DataSet
        ''' <summary>
        ''' Created in the constructor and only appended to by RowToObject. getDifusores returns
        ''' this same reference, so a list obtained earlier also shows later additions.
        ''' </summary>
        Protected listDifusores As List(Of objDifusor)
        ''' <summary>
        ''' miConteo, miTotal and miMensaje are only read here, through Contador, Total and Mensaje.
        ''' Nothing in this class assigns them, so they stay 0, 0 and Nothing unless derived code
        ''' sets them.
        ''' </summary>
        Protected miConteo As Integer
        Protected miTotal As Integer
        Protected miMensaje As String
        Protected miTIPO As String
        ''' <summary>
        ''' The fields from here to miTV are the selection inputs. They are filled only by the
        ''' write-only setters below, and nothing in this class reads them.
        ''' </summary>
        Protected miNW As Integer
        Protected miNWx As Integer
        Protected miB As Integer
        Protected miBx As Integer
        Protected miH As Integer
        Protected miHx As Integer
        Protected miL As Integer
        Protected miLx As Integer
        Protected miLargo As Integer
        Protected miSepara As Double
        Protected miVk As Double
        Protected miAire As String
        Protected miCaudal As String
        Protected miMontaje As String
        Protected miCompuerta As String
        Protected miTemperatura As String
        Protected miLama As String
        Protected miTecho As String
        Protected miSak As String
        Protected miOpc As String
        Protected miSK As String
        Protected miSKTexto As String
        Protected miS As String
        Protected miVena As String
        Protected miLamas As ArrayList
        Protected miRanuras As ArrayList
        Protected miRanura As Integer
        Protected miCaras As ArrayList
        Protected miCara As Integer
        Protected miFiltros As ArrayList
        Protected miFiltro As String
        Protected miDV As String
        Protected miSS As String
        Protected miGD As String
        Protected miDS As String
        Protected miRS As String
        Protected miVzu As Integer
        Protected miLwa As Double
        Protected miAPT As Double
        Protected miX As Double
        Protected miY As Double
        Protected miVMAX As Double
        Protected miVMAXs As Double
        Protected miVMAXm As Double
        Protected miATOH As Double
        Protected miATOK As Double
        Protected miXKR As Double
        Protected miYH As Double
        Protected miEH As Double
        Protected miXa As Double
        Protected miI As Double
        Protected miTV As Double
        ''' <summary>
        ''' Filled by limitesVS; no code in this class reads it.
        ''' </summary>
        Protected limVs As Integer()
        ''' <summary>
        ''' Queried by busTexto on the columns var, opc and texto. Each language change replaces the
        ''' whole table rather than merging into it.
        ''' </summary>
        Private _textos As New DataTable
        ''' <summary>
        ''' The order of this list matters: the first entry is the default language at construction,
        ''' and it is the fallback when Idioma receives a code that is not in the list.
        ''' </summary>
        Protected lengList As New List(Of String)({"EN", "DE", "ES", "FR", "HU", "IT", "NL", "PL"})
        ''' <summary>
        ''' This initializer runs before the constructor body, so the constructor always loads texts
        ''' for "EN", whatever language the caller sets afterwards.
        ''' </summary>
        Private _lengua As String = lengList.First
        ''' <summary>
        ''' Filled only through NuevoCodigo.
        ''' </summary>
        Protected _xCodigo As String
        ''' <summary>
        ''' Each *Lim array is read by lineaValida as element 0 = lower bound and element 1 = upper
        ''' bound. If an array was never set, the comparison throws, the exception is caught, and
        ''' the row is rejected.
        ''' </summary>
        Private _VZULim As Integer()
        Private _AptLim As Integer()
        Private _LwaLim As Integer()
        Private _XLim As Double()
        Private _YLim As Double()
        Private _VmaxLim As Double()
        Private _AthLim As Double()
        Private _AtkLim As Double()
        Private _XkrLim As Double()
        Private _YhLim As Double()
        Private _EHLim As Double()
        Private _XaLim As Double()
        Private _ILim As Double()
        Private _TvLim As Double()

        ''' <summary>
        ''' Runs for every derived instance. Me.GetType here is the most-derived type, so the text
        ''' table is picked for the concrete class, not for this base.
        ''' </summary>
        Public Sub New()
            listDifusores = New List(Of objDifusor)
            ' The text key is the class name without the "cls" prefix, except that newWDA maps to
            ' "WDA". A name not listed, including a class derived from a listed one, falls to the
            ' language-only overload. This chain must list the same classes as the one in Idioma.
            If Me.GetType.Name = "clsDSCPLASTER" Then
                _textos = SLtexto.sacaTextos("DSCPLASTER", _lengua)
            ElseIf Me.GetType.Name = "clsDSCCURV" Then
                _textos = SLtexto.sacaTextos("DSCCURV", _lengua)
            ElseIf Me.GetType.Name = "clsDSCP" Then
                _textos = SLtexto.sacaTextos("DSCP", _lengua)
            ElseIf Me.GetType.Name = "clsDSC" Then
                _textos = SLtexto.sacaTextos("DSC", _lengua)
            ElseIf Me.GetType.Name = "clsDSCXL" Then
                _textos = SLtexto.sacaTextos("DSCXL", _lengua)
            ElseIf Me.GetType.Name = "clsDSCXLS" Then
                _textos = SLtexto.sacaTextos("DSCXLS", _lengua)
            ElseIf Me.GetType.Name = "clsDSCL" Then
                _textos = SLtexto.sacaTextos("DSCL", _lengua)
            ElseIf Me.GetType.Name = "clsDQJ" Then
                _textos = SLtexto.sacaTextos("DQJ", _lengua)
            ElseIf Me.GetType.Name = "clsDQJF" Then
                _textos = SLtexto.sacaTextos("DQJF", _lengua)
            ElseIf Me.GetType.Name = "clsPIL" Then
                _textos = SLtexto.sacaTextos("PIL", _lengua)
            ElseIf Me.GetType.Name = "cls4DE" Then
                _textos = SLtexto.sacaTextos("4DE", _lengua)
            ElseIf Me.GetType.Name = "cls4DF" Then
                _textos = SLtexto.sacaTextos("4DF", _lengua)
            ElseIf Me.GetType.Name = "clsDQJAR" Then
                _textos = SLtexto.sacaTextos("DQJAR", _lengua)
            ElseIf Me.GetType.Name = "clsDHV" Then
                _textos = SLtexto.sacaTextos("DHV", _lengua)
            ElseIf Me.GetType.Name = "clsDO" Then
                _textos = SLtexto.sacaTextos("DO", _lengua)
            ElseIf Me.GetType.Name = "clsBDA" Then
                _textos = SLtexto.sacaTextos("BDA", _lengua)
            ElseIf Me.GetType.Name = "clsDAV" Then
                _textos = SLtexto.sacaTextos("DAV", _lengua)
            ElseIf Me.GetType.Name = "clsDQF" Then
                _textos = SLtexto.sacaTextos("DQF", _lengua)
            ElseIf Me.GetType.Name = "clsIDA" Then
                _textos = SLtexto.sacaTextos("IDA", _lengua)
            ElseIf Me.GetType.Name = "clsIKA" Then
                _textos = SLtexto.sacaTextos("IKA", _lengua)
            ElseIf Me.GetType.Name = "clsDSA" Then
                _textos = SLtexto.sacaTextos("DSA", _lengua)
            ElseIf Me.GetType.Name = "clsDQJSL" Then
                _textos = SLtexto.sacaTextos("DQJSL", _lengua)
            ElseIf Me.GetType.Name = "clsDQJSLC" Then
                _textos = SLtexto.sacaTextos("DQJSLC", _lengua)
            ElseIf Me.GetType.Name = "clsDBB" Then
                _textos = SLtexto.sacaTextos("DBB", _lengua)
            ElseIf Me.GetType.Name = "clsPUSH" Then
                _textos = SLtexto.sacaTextos("PUSH", _lengua)
            ElseIf Me.GetType.Name = "clsSARQP" Then
                _textos = SLtexto.sacaTextos("SARQP", _lengua)
            ElseIf Me.GetType.Name = "clsQA" Then
                _textos = SLtexto.sacaTextos("QA", _lengua)
            ElseIf Me.GetType.Name = "clsTVO" Then
                _textos = SLtexto.sacaTextos("TVO", _lengua)
            ElseIf Me.GetType.Name = "clsSTV" Then
                _textos = SLtexto.sacaTextos("STV", _lengua)
            ElseIf Me.GetType.Name = "newWDA" Then
                _textos = SLtexto.sacaTextos("WDA", _lengua)
            ElseIf Me.GetType.Name = "clsCDD" Then
                _textos = SLtexto.sacaTextos("CDD", _lengua)
            ElseIf Me.GetType.Name = "clsLWD" Then
                _textos = SLtexto.sacaTextos("LWD", _lengua)
            ElseIf Me.GetType.Name = "clsIGA" Then
                _textos = SLtexto.sacaTextos("IGA", _lengua)
            ElseIf Me.GetType.Name = "clsDSX" Then
                _textos = SLtexto.sacaTextos("DSX", _lengua)
            ElseIf Me.GetType.Name = "clsDSXL" Then
                _textos = SLtexto.sacaTextos("DSXL", _lengua)
            ElseIf Me.GetType.Name = "clsDSXW" Then
                _textos = SLtexto.sacaTextos("DSXW", _lengua)
            Else
                ' Used for any type name not matched above, so the texts are chosen only by
                ' language.
                _textos = SLtexto.sacaTextos(_lengua)
            End If
            ' Must run exactly once per instance: adding the same columns to dtModelos a second
            ' time would raise a duplicate-column error.
            CreaTipos()
        End Sub

        Public WriteOnly Property NuevoCodigo As String Implements IDifusores.NuevoCodigo
            Set(value As String)
                ' Only stored; nothing in this class reads the value afterwards.
                _xCodigo = value
            End Set
        End Property

        Public WriteOnly Property Idioma As String Implements IDifusores.Idioma
            Set(value As String)
                ' List.Contains compares strings ordinally, so the match is case-sensitive. For
                ' example, "de" is not in the list and falls back to "EN", while "DE" is kept.
                _lengua = If(lengList.Contains(value), value, lengList.First)
                ' The texts are reloaded right away, so busTexto returns the new language from the
                ' next call on. Any text read before Idioma is set comes from the "EN" table.
                If Me.GetType.Name = "clsDSCPLASTER" Then
                    _textos = SLtexto.sacaTextos("DSCPLASTER", _lengua)
                ElseIf Me.GetType.Name = "clsDSCCURV" Then
                    _textos = SLtexto.sacaTextos("DSCCURV", _lengua)
                ElseIf Me.GetType.Name = "clsDSCP" Then
                    _textos = SLtexto.sacaTextos("DSCP", _lengua)
                ElseIf Me.GetType.Name = "clsDSC" Then
                    _textos = SLtexto.sacaTextos("DSC", _lengua)
                ElseIf Me.GetType.Name = "clsDSCXL" Then
                    _textos = SLtexto.sacaTextos("DSCXL", _lengua)
                ElseIf Me.GetType.Name = "clsDSX" Then
                    _textos = SLtexto.sacaTextos("DSX", _lengua)
                ElseIf Me.GetType.Name = "clsDSXL" Then
                    _textos = SLtexto.sacaTextos("DSXL", _lengua)
                ElseIf Me.GetType.Name = "clsDSXW" Then
                    _textos = SLtexto.sacaTextos("DSXW", _lengua)
                ElseIf Me.GetType.Name = "clsDSCXLS" Then
                    _textos = SLtexto.sacaTextos("DSCXLS", _lengua)
                ElseIf Me.GetType.Name = "clsDSCL" Then
                    _textos = SLtexto.sacaTextos("DSCL", _lengua)
                ElseIf Me.GetType.Name = "clsDQJ" Then
                    _textos = SLtexto.sacaTextos("DQJ", _lengua)
                ElseIf Me.GetType.Name = "clsDQJF" Then
                    _textos = SLtexto.sacaTextos("DQJF", _lengua)
                ElseIf Me.GetType.Name = "clsPIL" Then
                    _textos = SLtexto.sacaTextos("PIL", _lengua)
                ElseIf Me.GetType.Name = "cls4DE" Then
                    _textos = SLtexto.sacaTextos("4DE", _lengua)
                ElseIf Me.GetType.Name = "cls4DF" Then
                    _textos = SLtexto.sacaTextos("4DF", _lengua)
                ElseIf Me.GetType.Name = "clsDQJAR" Then
                    _textos = SLtexto.sacaTextos("DQJAR", _lengua)
                ElseIf Me.GetType.Name = "clsDHV" Then
                    _textos = SLtexto.sacaTextos("DHV", _lengua)
                ElseIf Me.GetType.Name = "clsDO" Then
                    _textos = SLtexto.sacaTextos("DO", _lengua)
                ElseIf Me.GetType.Name = "clsBDA" Then
                    _textos = SLtexto.sacaTextos("BDA", _lengua)
                ElseIf Me.GetType.Name = "clsDAV" Then
                    _textos = SLtexto.sacaTextos("DAV", _lengua)
                ElseIf Me.GetType.Name = "clsDQF" Then
                    _textos = SLtexto.sacaTextos("DQF", _lengua)
                ElseIf Me.GetType.Name = "clsIDA" Then
                    _textos = SLtexto.sacaTextos("IDA", _lengua)
                ElseIf Me.GetType.Name = "clsIKA" Then
                    _textos = SLtexto.sacaTextos("IKA", _lengua)
                ElseIf Me.GetType.Name = "clsDSA" Then
                    _textos = SLtexto.sacaTextos("DSA", _lengua)
                ElseIf Me.GetType.Name = "clsDQJSL" Then
                    _textos = SLtexto.sacaTextos("DQJSL", _lengua)
                ElseIf Me.GetType.Name = "clsDQJSLC" Then
                    _textos = SLtexto.sacaTextos("DQJSLC", _lengua)
                ElseIf Me.GetType.Name = "clsDBB" Then
                    _textos = SLtexto.sacaTextos("DBB", _lengua)
                ElseIf Me.GetType.Name = "clsPUSH" Then
                    _textos = SLtexto.sacaTextos("PUSH", _lengua)
                ElseIf Me.GetType.Name = "clsSARQP" Then
                    _textos = SLtexto.sacaTextos("SARQP", _lengua)
                ElseIf Me.GetType.Name = "clsQA" Then
                    _textos = SLtexto.sacaTextos("QA", _lengua)
                ElseIf Me.GetType.Name = "clsTVO" Then
                    _textos = SLtexto.sacaTextos("TVO", _lengua)
                ElseIf Me.GetType.Name = "clsSTV" Then
                    _textos = SLtexto.sacaTextos("STV", _lengua)
                ElseIf Me.GetType.Name = "newWDA" Then
                    _textos = SLtexto.sacaTextos("WDA", _lengua)
                ElseIf Me.GetType.Name = "clsIGA" Then
                    _textos = SLtexto.sacaTextos("IGA", _lengua)
                ElseIf Me.GetType.Name = "clsCDD" Then
                    _textos = SLtexto.sacaTextos("CDD", _lengua)
                ElseIf Me.GetType.Name = "clsLWD" Then
                    _textos = SLtexto.sacaTextos("LWD", _lengua)
                Else
                    _textos = SLtexto.sacaTextos(_lengua)
                End If
            End Set
        End Property

        Public ReadOnly Property Mensaje As String Implements IDifusores.Mensaje
            Get
                ' Reports miMensaje, which this class never assigns.
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador As Integer Implements IDifusores.Contador
            Get
                ' Reports miConteo, which this class never assigns.
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements IDifusores.Total
            Get
                ' Reports miTotal, which this class never assigns.
                Return miTotal
            End Get
        End Property

        Public WriteOnly Property TIPO As String Implements IDifusores.TIPO
            Set(value As String)
                ' This and the following write-only setters only store the value in the matching
                ' protected field. They do no validation or conversion, and nothing is
                ' recalculated when a value is set.
                miTIPO = value
            End Set
        End Property

        Public WriteOnly Property NWx As Integer Implements IDifusores.NWx
            Set(value As Integer)
                miNWx = value
            End Set
        End Property

        Public WriteOnly Property NW As Integer Implements IDifusores.NW
            Set(value As Integer)
                miNW = value
            End Set
        End Property

        Public WriteOnly Property Bx As Integer Implements IDifusores.Bx
            Set(value As Integer)
                miBx = value
            End Set
        End Property

        Public WriteOnly Property B As Integer Implements IDifusores.B
            Set(value As Integer)
                miB = value
            End Set
        End Property

        Public WriteOnly Property H As Integer Implements IDifusores.H
            Set(value As Integer)
                miH = value
            End Set
        End Property

        Public WriteOnly Property Hx As Integer Implements IDifusores.Hx
            Set(value As Integer)
                miHx = value
            End Set
        End Property

        Public WriteOnly Property Lx As Integer Implements IDifusores.Lx
            Set(value As Integer)
                miLx = value
            End Set
        End Property

        Public WriteOnly Property L As Integer Implements IDifusores.L
            Set(value As Integer)
                miL = value
            End Set
        End Property

        Public WriteOnly Property Separa As Double Implements IDifusores.Separa
            Set(value As Double)
                miSepara = value
            End Set
        End Property

        Public WriteOnly Property Largo As Integer Implements IDifusores.Largo
            Set(value As Integer)
                miLargo = value
            End Set
        End Property

        Public WriteOnly Property Vk As Double Implements IDifusores.Vk
            Set(value As Double)
                miVk = value
            End Set
        End Property

        Public WriteOnly Property Caudal As String Implements IDifusores.Caudal
            Set(value As String)
                miCaudal = value
            End Set
        End Property

        Public WriteOnly Property Aire As String Implements IDifusores.Aire
            Set(value As String)
                miAire = value
            End Set
        End Property

        Public WriteOnly Property Montaje As String Implements IDifusores.Montaje
            Set(value As String)
                miMontaje = value
            End Set
        End Property

        Public WriteOnly Property Compuerta As String Implements IDifusores.Compuerta
            Set(value As String)
                miCompuerta = value
            End Set
        End Property

        Public WriteOnly Property Temperatura As String Implements IDifusores.Temperatura
            Set(value As String)
                miTemperatura = value
            End Set
        End Property

        Public WriteOnly Property Lama As String Implements IDifusores.Lama
            Set(value As String)
                miLama = value
            End Set
        End Property

        Public WriteOnly Property Techo As String Implements IDifusores.Techo
            Set(value As String)
                miTecho = value
            End Set
        End Property

        Public WriteOnly Property Vena As String Implements IDifusores.Vena
            Set(value As String)
                miVena = value
            End Set
        End Property

        Public WriteOnly Property Ranuras As ArrayList Implements IDifusores.Ranuras
            Set(value As ArrayList)
                ' The ArrayList is stored by reference, so later changes the caller makes to that
                ' list are seen here. The same holds for Caras, Filtros and Lamas.
                miRanuras = value
            End Set
        End Property

        Public WriteOnly Property Ranura As Integer Implements IDifusores.Ranura
            Set(value As Integer)
                miRanura = value
            End Set
        End Property

        Public WriteOnly Property Caras As ArrayList Implements IDifusores.Caras
            Set(value As ArrayList)
                miCaras = value
            End Set
        End Property

        Public WriteOnly Property Cara As Integer Implements IDifusores.Cara
            Set(value As Integer)
                miCara = value
            End Set
        End Property

        Public WriteOnly Property Filtro As String Implements IDifusores.Filtro
            Set(value As String)
                miFiltro = value
            End Set
        End Property

        Public WriteOnly Property Filtros As ArrayList Implements IDifusores.Filtros
            Set(value As ArrayList)
                miFiltros = value
            End Set
        End Property

        Public WriteOnly Property Lamas As ArrayList Implements IDifusores.Lamas
            Set(value As ArrayList)
                miLamas = value
            End Set
        End Property

        Public WriteOnly Property Sak As String Implements IDifusores.Sak
            Set(value As String)
                miSak = value
            End Set
        End Property

        Public WriteOnly Property OPC As String Implements IDifusores.OPC
            Set(value As String)
                miOpc = value
            End Set
        End Property

        Public WriteOnly Property SK As String Implements IDifusores.SK
            Set(value As String)
                miSK = value
            End Set
        End Property

        Public WriteOnly Property SKTexto As String Implements IDifusores.SKTexto
            Set(value As String)
                miSKTexto = value
            End Set
        End Property

        Public WriteOnly Property S As String Implements IDifusores.S
            Set(value As String)
                miS = value
            End Set
        End Property

        Public WriteOnly Property DV As String Implements IDifusores.DV
            Set(value As String)
                miDV = value
            End Set
        End Property

        Public WriteOnly Property SS As String Implements IDifusores.SS
            Set(value As String)
                miSS = value
            End Set
        End Property

        Public WriteOnly Property GD As String Implements IDifusores.GD
            Set(value As String)
                miGD = value
            End Set
        End Property

        Public WriteOnly Property DS As String Implements IDifusores.DS
            Set(value As String)
                miDS = value
            End Set
        End Property

        Public WriteOnly Property RS As String Implements IDifusores.RS
            Set(value As String)
                miRS = value
            End Set
        End Property

        Public WriteOnly Property VZU As Integer Implements IDifusores.VZU
            Set(value As Integer)
                miVzu = value
            End Set
        End Property

        Public WriteOnly Property LWA As Double Implements IDifusores.LWA
            Set(value As Double)
                miLwa = value
            End Set
        End Property

        Public WriteOnly Property APT As Double Implements IDifusores.APT
            Set(value As Double)
                miAPT = value
            End Set
        End Property

        Public WriteOnly Property X As Double Implements IDifusores.X
            Set(value As Double)
                miX = value
            End Set
        End Property

        Public WriteOnly Property Y As Double Implements IDifusores.Y
            Set(value As Double)
                miY = value
            End Set
        End Property

        Public WriteOnly Property Vmax As Double Implements IDifusores.Vmax
            Set(value As Double)
                miVMAX = value
            End Set
        End Property

        Public WriteOnly Property Vmaxs As Double Implements IDifusores.Vmaxs
            Set(value As Double)
                miVMAXs = value
            End Set
        End Property

        Public WriteOnly Property Vmaxm As Double Implements IDifusores.Vmaxm
            Set(value As Double)
                miVMAXm = value
            End Set
        End Property

        Public WriteOnly Property Atoh As Double Implements IDifusores.Atoh
            Set(value As Double)
                miATOH = value
            End Set
        End Property

        Public WriteOnly Property Atok As Double Implements IDifusores.Atok
            Set(value As Double)
                miATOK = value
            End Set
        End Property

        Public WriteOnly Property Xkr As Double Implements IDifusores.Xkr
            Set(value As Double)
                miXKR = value
            End Set
        End Property

        Public WriteOnly Property Yh As Double Implements IDifusores.Yh
            Set(value As Double)
                miYH = value
            End Set
        End Property

        Public WriteOnly Property EH As Double Implements IDifusores.EH
            Set(value As Double)
                miEH = value
            End Set
        End Property

        Public WriteOnly Property Xa As Double Implements IDifusores.Xa
            Set(value As Double)
                miXa = value
            End Set
        End Property

        Public WriteOnly Property I As Double Implements IDifusores.I
            Set(value As Double)
                miI = value
            End Set
        End Property

        Public WriteOnly Property Tv As Double Implements IDifusores.Tv
            Set(value As Double)
                miTV = value
            End Set
        End Property

        Public WriteOnly Property limitesVS As Integer() Implements IDifusores.limitesVS
            Set(value As Integer())
                ' The array is kept by reference, not copied.
                limVs = value
            End Set
        End Property

        ''' <summary>
        ''' The *Lim properties must each hold at least two elements before lineaValida runs,
        ''' because it reads indexes 0 and 1 of every one of them.
        ''' </summary>
        Public Property VZULim As Integer() Implements IDifusores.VZULim
            Get
                Return _VZULim
            End Get
            Set(value As Integer())
                _VZULim = value
            End Set
        End Property

        Public Property AptLim As Integer() Implements IDifusores.AptLim
            Get
                Return _AptLim
            End Get
            Set(value As Integer())
                _AptLim = value
            End Set
        End Property

        Public Property LwaLim As Integer() Implements IDifusores.LwaLim
            Get
                Return _LwaLim
            End Get
            Set(value As Integer())
                _LwaLim = value
            End Set
        End Property

        Public Property XLim As Double() Implements IDifusores.XLim
            Get
                Return _XLim
            End Get
            Set(value As Double())
                _XLim = value
            End Set
        End Property

        Public Property YLim As Double() Implements IDifusores.YLim
            Get
                Return _YLim
            End Get
            Set(value As Double())
                _YLim = value
            End Set
        End Property

        Public Property VmaxLim As Double() Implements IDifusores.VmaxLim
            Get
                Return _VmaxLim
            End Get
            Set(value As Double())
                _VmaxLim = value
            End Set
        End Property

        Public Property AthLim As Double() Implements IDifusores.AthLim
            Get
                Return _AthLim
            End Get
            Set(value As Double())
                _AthLim = value
            End Set
        End Property

        Public Property AtkLim As Double() Implements IDifusores.AtkLim
            Get
                Return _AtkLim
            End Get
            Set(value As Double())
                _AtkLim = value
            End Set
        End Property

        Public Property XkrLim As Double() Implements IDifusores.XkrLim
            Get
                Return _XkrLim
            End Get
            Set(value As Double())
                _XkrLim = value
            End Set
        End Property

        Public Property YhLim As Double() Implements IDifusores.YhLim
            Get
                Return _YhLim
            End Get
            Set(value As Double())
                _YhLim = value
            End Set
        End Property

        Public Property EHLim As Double() Implements IDifusores.EHLim
            Get
                Return _EHLim
            End Get
            Set(value As Double())
                _EHLim = value
            End Set
        End Property

        Public Property XaLim As Double() Implements IDifusores.XaLim
            Get
                Return _XaLim
            End Get
            Set(value As Double())
                _XaLim = value
            End Set
        End Property

        Public Property ILim As Double() Implements IDifusores.ILim
            Get
                Return _ILim
            End Get
            Set(value As Double())
                _ILim = value
            End Set
        End Property

        Public Property TvLim As Double() Implements IDifusores.TvLim
            Get
                Return _TvLim
            End Get
            Set(value As Double())
                _TvLim = value
            End Set
        End Property

        ''' <summary>
        ''' Validates one result row in place and returns whether it can be kept. It also changes
        ''' the row: it clamps APT and LWA, zeroes fields equal to -1000000, and derives VMIT from
        ''' VMAX and TIPO.
        ''' </summary>
        Public Function lineaValida(linACT As DataRow) As Boolean Implements IDifusores.lineaValida
            ' Any exception (a missing column, an unset limit array, a failed comparison) leads to
            ' False through the Catch.
            Try
                ' Runs first, so the numeric comparisons below only see values that CInt could
                ' convert.
                If Not revisaLineaNumeros(linACT) Then Return False
                ' Raises small positive APT values before the range check. For example, APT 3
                ' becomes 5 and is then compared with AptLim; 0 and negative values stay as they
                ' are.
                If linACT("APT") > 0 And linACT("APT") < 5 Then linACT("APT") = 5
                ' Same rule for LWA with a floor of 15. For example, LWA 10 becomes 15 before the
                ' LwaLim check.
                If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15

                ' VB gives the parenthesised AndAlso priority over Or, so a zero value skips the
                ' lower bound but is still checked against the upper bound. With VZULim {50, 500}:
                ' VZU 0 passes, 30 fails and 600 fails.
                If (linACT("VZU") <> 0 AndAlso linACT("VZU") < VZULim(0)) Or linACT("VZU") > VZULim(1) Then Return False
                If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then Return False
                If (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then Return False
                ' Here the whole range test is inside the AndAlso, so a zero X skips both bounds.
                ' With XLim {1, 10}: X 0 passes, 0.5 fails and 12 fails. Y, VMAX, EH and Xa use
                ' this same form.
                If linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then Return False
                If linACT("Y") <> 0 AndAlso (linACT("Y") < YLim(0) Or linACT("Y") > YLim(1)) Then Return False
                If linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then Return False
                If (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then Return False
                If (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then Return False
                If (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then Return False
                If (linACT("YH") <> 0 AndAlso linACT("YH") < YhLim(0)) Or linACT("YH") > YhLim(1) Then Return False
                If linACT("EH") <> 0 AndAlso (linACT("EH") < EHLim(0) Or linACT("EH") > EHLim(1)) Then Return False
                If linACT("Xa") <> 0 AndAlso (linACT("Xa") < XaLim(0) Or linACT("Xa") > XaLim(1)) Then Return False
                If (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then Return False
                If (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then Return False

                ' These resets run after the range checks, so the checks test the original value.
                ' A row reaches this point holding -1000000 only if its limits allowed that value.
                If linACT("VZU") = -1000000 Then linACT("VZU") = 0
                If linACT("APT") = -1000000 Then linACT("APT") = 0
                If linACT("LWA") = -1000000 Then linACT("LWA") = 0
                If linACT("X") = -1000000 Then linACT("X") = 0
                If linACT("Y") = -1000000 Then linACT("Y") = 0
                If linACT("VMAX") = -1000000 Then linACT("VMAX") = 0
                If linACT("ATOH") = -1000000 Then linACT("ATOH") = 0
                If linACT("ATOK") = -1000000 Then linACT("ATOK") = 0
                If linACT("XKR") = -1000000 Then linACT("XKR") = 0
                If linACT("YH") = -1000000 Then linACT("YH") = 0
                If linACT("EH") = -1000000 Then linACT("EH") = 0
                If linACT("Xa") = -1000000 Then linACT("Xa") = 0
                If linACT("I") = -1000000 Then linACT("I") = 0
                If linACT("TV") = -1000000 Then linACT("TV") = 0

                ' String.Contains is a substring match, so any TIPO that contains these letters
                ' takes this branch and gets VMIT 0. For example, any TIPO containing "QA" is
                ' affected, not only "QA" itself.
                If linACT("TIPO").Contains("DSA") OrElse linACT("TIPO").Contains("DAV") OrElse linACT("TIPO").Contains("QA") OrElse linACT("TIPO").Contains("PUSH") Then
                    linACT("VMIT") = 0
                ElseIf linACT("TIPO").Contains("WDA") Then
                    ' For WDA types, TEMPERATURA "F" together with MONTAJE "V" gives VMIT 0. Every
                    ' other WDA case gets 33 % of VMAX; for example, VMAX 0.6 gives VMIT 0.198.
                    If linACT("TEMPERATURA") = "F" AndAlso linACT("MONTAJE") = "V" Then
                        linACT("VMIT") = 0
                    Else
                        linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.33, 0)
                    End If
                Else
                    ' All remaining types get half of VMAX; for example, VMAX 0.6 gives VMIT 0.3.
                    ' A VMAX of zero or below gives VMIT 0.
                    linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)
                End If
            Catch ex As Exception
                ' Earlier in-place changes (the APT and LWA clamps) are not undone, so a rejected
                ' row may already have been modified.
                Return False
            End Try
            Return True
        End Function

        ''' <summary>
        ''' Checks that each of the fourteen fields used by lineaValida can be converted with CInt.
        ''' The conversion throws for DBNull or non-numeric text, and the Catch turns that into
        ''' False. The row itself is not changed; VMIT and the other columns are not checked.
        ''' </summary>
        Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
            Try
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("VZU"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("APT"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("LWA"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("X"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("Y"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("VMAX"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("ATOH"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("ATOK"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("XKR"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("YH"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("EH"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("Xa"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("I"))) Then Return False
                If Not LegacyVisualBasicExtensions.IsNumeric(CInt(linACT("TV"))) Then Return False
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' These column names and types are the contract shared by addLin, RowToObject and
        ''' lineaValida. A column renamed here must be renamed in all three, or those methods fail
        ''' at run time.
        ''' </summary>
        Private Sub CreaTipos()
            dtModelos.TableName = "DIFUSORES"
            dtModelos.Columns.Add("TIPO", GetType(String))
            dtModelos.Columns.Add("NW", GetType(Integer))
            dtModelos.Columns.Add("H", GetType(Integer))
            dtModelos.Columns.Add("B", GetType(Integer))
            dtModelos.Columns.Add("L", GetType(Integer))
            dtModelos.Columns.Add("CAUDAL", GetType(String))
            dtModelos.Columns.Add("SEPARA", GetType(Double))
            dtModelos.Columns.Add("AIRE", GetType(String))
            dtModelos.Columns.Add("VK", GetType(Double))
            dtModelos.Columns.Add("COMPUERTA", GetType(String))
            dtModelos.Columns.Add("MONTAJE", GetType(String))
            dtModelos.Columns.Add("TEMPERATURA", GetType(String))
            dtModelos.Columns.Add("LAMAS", GetType(String))
            dtModelos.Columns.Add("TECHO", GetType(String))
            dtModelos.Columns.Add("CARAS", GetType(Integer))
            dtModelos.Columns.Add("RANURAS", GetType(Integer))
            dtModelos.Columns.Add("SAK", GetType(String))
            dtModelos.Columns.Add("S", GetType(String))
            dtModelos.Columns.Add("OPCIONES", GetType(String))
            dtModelos.Columns.Add("ACCESORIO", GetType(String))
            dtModelos.Columns.Add("FILTRO", GetType(String))
            dtModelos.Columns.Add("DV", GetType(String))
            dtModelos.Columns.Add("DS", GetType(Integer))
            dtModelos.Columns.Add("RS", GetType(String))
            dtModelos.Columns.Add("SS", GetType(String))
            dtModelos.Columns.Add("GD", GetType(String))

            ' VZUpu, VZU, LWA and APT are integer columns. The "x" columns that follow are Double
            ' and can hold unrounded values.
            dtModelos.Columns.Add("VZUpu", GetType(Integer))
            dtModelos.Columns.Add("VZU", GetType(Integer))
            dtModelos.Columns.Add("LWA", GetType(Integer))
            dtModelos.Columns.Add("APT", GetType(Integer))

            dtModelos.Columns.Add("VZUx", GetType(Double))
            dtModelos.Columns.Add("LWAx", GetType(Double))
            dtModelos.Columns.Add("APTx", GetType(Double))

            dtModelos.Columns.Add("X", GetType(Double))
            dtModelos.Columns.Add("Y", GetType(Double))
            dtModelos.Columns.Add("VMAX", GetType(Double))
            dtModelos.Columns.Add("VMIT", GetType(Double))
            dtModelos.Columns.Add("VMAXS", GetType(Double))
            dtModelos.Columns.Add("VMAXM", GetType(Double))
            dtModelos.Columns.Add("ATOH", GetType(Double))
            dtModelos.Columns.Add("ATOK", GetType(Double))
            dtModelos.Columns.Add("XKR", GetType(Double))
            dtModelos.Columns.Add("YH", GetType(Double))
            dtModelos.Columns.Add("I", GetType(Double))
            dtModelos.Columns.Add("TV", GetType(Double))
            dtModelos.Columns.Add("EH", GetType(Double))
            dtModelos.Columns.Add("Xa", GetType(Double))
            ' The eight F*str columns hold integers, in the same order as the eight arguments of
            ' DBA.
            dtModelos.Columns.Add("F63str", GetType(Integer))
            dtModelos.Columns.Add("F125str", GetType(Integer))
            dtModelos.Columns.Add("F250str", GetType(Integer))
            dtModelos.Columns.Add("F500str", GetType(Integer))
            dtModelos.Columns.Add("F1000str", GetType(Integer))
            dtModelos.Columns.Add("F2000str", GetType(Integer))
            dtModelos.Columns.Add("F4000str", GetType(Integer))
            dtModelos.Columns.Add("F8000str", GetType(Integer))
            dtModelos.Columns.Add("FK_CODIGO", GetType(String))
            dtModelos.Columns.Add("FK_TEXTO", GetType(String))
            dtModelos.Columns.Add("FK_APT", GetType(Integer))
            dtModelos.Columns.Add("PRECIO", GetType(Double))
            dtModelos.Columns.Add("PG", GetType(String))

            ' Filled by addLin from the assembly version; the remaining columns are codes and
            ' texts.
            dtModelos.Columns.Add("DLLVERSION", GetType(String))
            dtModelos.Columns.Add("CODIGO", GetType(String))
            dtModelos.Columns.Add("TEXTO", GetType(String))
            dtModelos.Columns.Add("DC_TEXTO", GetType(String))
            dtModelos.Columns.Add("SK_CODIGO", GetType(String))
            dtModelos.Columns.Add("SK_TEXTO", GetType(String))
            dtModelos.Columns.Add("AK_CODIGO", GetType(String))
            dtModelos.Columns.Add("AK_TEXTO", GetType(String))

            ' Commits the schema so the table starts with no pending changes.
            dtModelos.AcceptChanges()
        End Sub

        ''' <summary>
        ''' The parameter hides the dtModelos field, so the row takes its schema from the table
        ''' passed in. That table needs every column that CreaTipos creates, or the first missing
        ''' one throws. NewRow does not add the row, so the caller must add it.
        ''' </summary>
        Public Function addLin(ByRef dtModelos As DataTable) As DataRow Implements IDifusores.addLin
            Dim r As DataRow = dtModelos.NewRow
            ' Every column gets a non-null default. This keeps RowToObject's direct conversions
            ' and lineaValida's comparisons from meeting DBNull. With TIPO left empty, lineaValida
            ' takes the half-of-VMAX branch for VMIT.
            r("TIPO") = "" 'SVA, SVZ, NK3...
            r("NW") = 0
            r("H") = 0 ' ALTURA
            r("B") = 0 ' ANCHURA
            r("L") = 0 ' LONGITUD
            r("SEPARA") = 0
            r("CAUDAL") = "" ' L: ALTO CAUDAL
            r("AIRE") = ""
            r("VK") = 0
            r("COMPUERTA") = ""
            r("MONTAJE") = ""
            r("TEMPERATURA") = ""
            r("LAMAS") = ""
            r("TECHO") = ""
            r("CARAS") = 0 ' Numero de Caras
            r("RANURAS") = 0 ' numero de Rendijas
            r("SAK") = ""
            r("S") = ""
            r("OPCIONES") = ""
            r("ACCESORIO") = ""
            r("FILTRO") = ""
            r("DV") = ""
            r("DS") = 0
            r("RS") = ""
            r("SS") = ""
            r("GD") = ""
            r("VZUpu") = 0 'caudal Unitario
            r("VZU") = 0 ' caudal giro
            r("LWA") = 0 ' ruido
            r("APT") = 0 ' presion tatica
            r("VZUx") = 0 ' caudal unitario exacto
            r("LWAx") = 0 ' ruido exacto
            r("APTx") = 0 ' presion tatica  exacta
            r("X") = 0 'ALCANCE
            r("Y") = 0 ' desv tipica del alcance
            r("VMAX") = 0   ' velocidad maxima m/sg
            r("VMIT") = 0  ' velocidad a 50 % medida en la zona estar m/sg
            r("VMAXS") = 0   ' velocidad maxima m/sg modo vertical Frio superior
            r("VMAXM") = 0   ' velocidad maxima m/sg modo vertical Frio medio
            r("ATOH") = 0 'atenuacion horizontal
            r("ATOK") = 0 ' error tipico
            r("XKR") = 0 ' coeficiente de caida del chorro
            r("YH") = 0 ' altura mas baja donde
            r("I") = 0  ' altura mas baja donde la velocidad sea 0,1 m/s 
            r("TV") = 0  ' tiempo de vida
            r("EH") = 0  ' altura del pie de la ondulacion
            r("Xa") = 0  ' semilongitud pie de la ondulacion
            r("F63str") = 0
            r("F125str") = 0
            r("F250str") = 0
            r("F500str") = 0
            r("F1000str") = 0
            r("F2000str") = 0
            r("F4000str") = 0
            r("F8000str") = 0

            r("FK_CODIGO") = "" ' CODIGO ACCESORIO
            r("FK_TEXTO") = "" ' TEXTO ACCESORIO
            r("FK_APT") = 0  ' PRESION TATICA ACCESORIO PARA AÑADIR
            r("PRECIO") = 0 ' PRECIO DEL DIFUSOR
            r("PG") = ""
            ' Me.GetType reports the runtime type, so this is the version of the assembly that
            ' holds the concrete derived class.
            r("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString

            r("CODIGO") = "" 'codigo difusor
            r("TEXTO") = "" 'descripcion difusor
            r("DC_TEXTO") = "" ' texto de la descripcion
            r("SK_CODIGO") = ""
            r("SK_TEXTO") = ""

            r("AK_CODIGO") = ""
            r("AK_TEXTO") = ""

            Return r
        End Function

        ''' <summary>
        ''' Copies every column of the row into a new objDifusor. The columns are converted by VB's
        ''' implicit conversions as they are assigned.
        ''' </summary>
        Public Overridable Sub RowToObject(ByVal l As DataRow) Implements IDifusores.RowToObject
            ' If any column is missing, DBNull or of an incompatible type, the exception is
            ' swallowed and the row is skipped without notice.
            Try 'puede fallar
                Dim d As New objDifusor
                d.TIPO = l("TIPO")
                d.NW = l("NW")
                d.H = l("H")
                d.B = l("B")
                d.L = l("L")
                d.SEPARA = l("SEPARA")
                d.CAUDAL = l("CAUDAL")
                d.AIRE = l("AIRE")
                d.VK = l("VK")
                d.COMPUERTA = l("COMPUERTA")
                d.MONTAJE = l("MONTAJE")
                d.TEMPERATURA = l("TEMPERATURA")
                ' Calling ToString here turns DBNull into an empty string, so LAMAS never makes
                ' the conversion fail, unlike the other columns.
                d.LAMAS = l("LAMAS").ToString
                d.TECHO = l("TECHO")
                d.CARAS = l("CARAS")
                d.RANURAS = l("RANURAS")
                d.SAK = l("SAK")
                d.S = l("S")
                d.OPCIONES = l("OPCIONES")
                d.ACCESORIO = l("ACCESORIO")
                d.FILTRO = l("FILTRO")
                d.DV = l("DV")
                d.DS = l("DS")
                d.RS = l("RS")
                d.SS = l("SS")
                d.GD = l("GD")
                d.VZUpu = l("VZUpu")
                d.VZU = l("VZU")
                d.LWA = l("LWA")
                d.APT = l("APT")
                d.VZUx = l("VZUx")
                d.LWAx = l("LWAx")
                d.APTx = l("APTx")
                d.X = l("X")
                d.Y = l("Y")
                d.VMAX = l("VMAX")
                d.VMIT = l("VMIT")
                d.VMAXS = l("VMAXS")
                d.VMAXM = l("VMAXM")
                d.ATOH = l("ATOH")
                d.ATOK = l("ATOK")
                d.XKR = l("XKR")
                d.YH = l("YH")
                d.I = l("I")
                d.TV = l("TV")
                d.EH = l("EH")
                d.Xa = l("Xa")
                d.F63str = l("F63str")
                d.F125str = l("F125str")
                d.F250str = l("F250str")
                d.F500str = l("F500str")
                d.F1000str = l("F1000str")
                d.F2000str = l("F2000str")
                d.F4000str = l("F4000str")
                d.F8000str = l("F8000str")
                d.FK_CODIGO = l("FK_CODIGO")
                d.FK_TEXTO = l("FK_TEXTO")
                d.FK_APT = l("FK_APT")
                d.PRECIO = l("PRECIO")
                d.PG = l("PG")
                d.DLLVERSION = l("DLLVERSION")
                d.CODIGO = l("CODIGO")
                d.TEXTO = l("TEXTO")
                d.DC_TEXTO = l("DC_TEXTO")
                d.SK_CODIGO = l("SK_CODIGO")
                d.SK_TEXTO = l("SK_TEXTO")
                d.AK_CODIGO = l("AK_CODIGO")
                d.AK_TEXTO = l("AK_TEXTO")
                ' The object is added only after every field has been assigned, so the list never
                ' receives a half-filled objDifusor.
                listDifusores.Add(d)
            Catch ex As Exception
            End Try
        End Sub

        Public ReadOnly Property getModelos As DataTable Implements IDifusores.getModelos
            Get
                ' Returns the live table rather than a copy, so changes made by the caller affect
                ' this instance.
                Return dtModelos
            End Get
        End Property

#Region "Visibles"
        Public Overridable ReadOnly Property getDifusores As List(Of objDifusor) Implements IDifusores.getDifusores
            Get
                ' Returns the list reference itself; a caller that clears or edits it changes this
                ' instance's results.
                Return Me.listDifusores
            End Get
        End Property
#End Region

        ''' <summary>
        ''' Builds a new clsCamposFuncion for the given tipo on every call and returns its datos.
        ''' Any exception is passed on to the caller.
        ''' </summary>
        Public Function campofuncion(tipo As String) As DataTable Implements IDifusores.campofuncion
            Try
                Return New clsCamposFuncion(tipo).datos
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Same as campofuncion, but returns the cuadros list.
        ''' </summary>
        Public Function cuadroFn(tipo As String) As List(Of objCuadroFn) Implements IDifusores.cuadroFn
            Try
                Return New clsCamposFuncion(tipo).cuadros
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Base code format, covering only SVA and SVZ. For example, TIPO "SVA" with NW 200 gives
        ''' "SVA-200"; any other TIPO gives "" unless a derived class overrides this.
        ''' </summary>
        Protected Overridable Function CreaCodigo(l As DataRow) As String
            Dim r As String = ""
            Select Case l("TIPO")
                Case "SVA", "SVZ"
                    r = $"{l("TIPO")}-{l("NW")}"
            End Select
            Return r
        End Function

        ''' <summary>
        ''' For example, TIPO "SVZ", NW 200 and SEPARA 15 give three lines: "SVZ", "NW = 200" and
        ''' "S= 15 mm". Any other TIPO gives an empty string.
        ''' </summary>
        Protected Overridable Function SacaTexto(l As DataRow) As String
            Dim Texto As String = ""
            Select Case l("TIPO")
                Case "SVA", "SVZ"
                    Texto = $"{l("TIPO")}{vbCrLf}NW = {l("NW")}{vbCrLf}{$"S= {l("SEPARA")} mm"}"
            End Select
            Return Texto
        End Function

        Public Overridable Function Descripcion(codigo As String) As String Implements IDifusores.Descripcion
            ' The base returns Nothing for any code; only an override can produce a description.
            Return Nothing
        End Function

        Protected Overridable Function SacaTextoDC(l As DataRow) As String
            ' Returns Nothing unless a derived class overrides it.
            Return Nothing
        End Function

        ''' <summary>
        ''' Looks up one localized text by var and opc, with opc defaulting to "--". A Nothing
        ''' argument is treated as "", and single quotes are doubled so the Select filter stays
        ''' valid; for example, ab'c becomes ab''c. The text is returned only when exactly one row
        ''' matches. No match or duplicate rows both give Nothing.
        ''' </summary>
        Friend Function busTexto(var As String, Optional opc As String = "--") As String
            Dim filas As DataRow() = _textos.Select(String.Format("var ='{0}' AND opc='{1}'", If(var, "").Replace("'", "''"), If(opc, "").Replace("'", "''")))
            If filas.Length = 1 Then
                Return CStr(filas(0)("texto"))
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' The calGen helpers that the subclasses call without their object.
        ''' </summary>
        Protected Function miRedondeo(ByVal X As Double, Optional ByVal decimales As Integer = 0) As Double
            Return calGen.miRedondeo(X, decimales)
        End Function

        ''' <summary>
        ''' The eight values pass through unchanged, in their fixed order, to the calGen helper.
        ''' </summary>
        Protected Function DBA(ByVal f63 As Double, ByVal f125 As Double, ByVal f250 As Double, ByVal f500 As Double, ByVal f1000 As Double, ByVal f2000 As Double, ByVal f4000 As Double, ByVal f8000 As Double) As Integer
            Return calGen.DBA(f63, f125, f250, f500, f1000, f2000, f4000, f8000)
        End Function

        ''' <summary>
        ''' Passes the point X and the two known points (Xuno, Yuno) and (Xdos, Ydos) straight to
        ''' calGen, along with the number of decimals.
        ''' </summary>
        Protected Function interpolar(ByVal X As Double, ByVal Xuno As Double, ByVal Xdos As Double, ByVal Yuno As Double, ByVal Ydos As Double, Optional decimales As Integer = 0) As Double
            Return calGen.interpolar(X, Xuno, Xdos, Yuno, Ydos, decimales)
        End Function

        ''' <summary>
        ''' Empty in the base class, so calling it here leaves both the result table and
        ''' listDifusores unchanged.
        ''' </summary>
        Public Overridable Sub misModelos() Implements IDifusores.misModelos
        End Sub

    End Class
End Namespace
