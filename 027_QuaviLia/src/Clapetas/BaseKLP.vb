Imports QuaviLia.Clapetas.CuadroFN.DTOs

Namespace Clapetas
''' <summary>
''' Base for the clapeta calculators (HK, JK). Derived classes set SLdata and Clapetas and override
''' misModelos, lineaValida and Descripcion.
''' </summary>
Public Class BaseKLP
    Implements IClapetas

    ''' <summary>
    ''' Shared instance of the clsGeneral flow and rounding helpers; this class does not call it, so
    ''' it serves the calculations of derived classes.
    ''' </summary>
    Protected calGen As New QuaviLia.calculo.clsGeneral
#Region "Datos"
    ''' <summary>
    ''' oTxt reads the TXT tables through it; while it is Nothing, every oTxt call returns Nothing
    ''' because the failure is caught.
    ''' </summary>
    Protected SLdata As QuaviLia.datos.DatosClapetas
    Protected Clapetas As New DataSet
    ''' <summary>
    ''' Empty until the constructor runs CreaTipos; addLin builds rows from its columns and
    ''' getModelos hands out this same instance.
    ''' </summary>
    Protected dtModelos As DataTable = New DataTable
    ''' <summary>
    ''' RowToObject appends to it and getClapetas returns it; this class only adds, so the list
    ''' grows across calls.
    ''' </summary>
    Protected listClapetas As New List(Of ClapetaDTO)
    ''' <summary>
    ''' Cache of the text table, Nothing until the first oTxt call loads it, then reused for every
    ''' later lookup.
    ''' </summary>
    Dim _xTextos As DataTable
#End Region

#Region "Atributos"
    ''' <summary>
    ''' Counters and message read back through Contador, Total and Mensaje; this class only reads
    ''' them.
    ''' </summary>
    Protected miConteo As Integer
    Protected miTotal As Integer
    Protected miMensaje As String
    ''' <summary>
    ''' Inputs from the property setters below, stored as given with no range or null check, for the
    ''' derived misModelos to read.
    ''' </summary>
    Protected miTIPO As String
    Protected miNW As Integer
    Protected miNWx As Integer
    Protected miB As Integer
    Protected miBx As Integer
    Protected miH As Integer
    Protected miHx As Integer
    Protected miL As Integer
    Protected miLx As Integer
    Protected miAngulo As Integer
    Protected miAire As String
    Protected miCompuerta As Integer
    Protected miOpciones As String
    Protected miVSTIRN As Double
    Protected miVleck As Integer
    Protected miVzu As Integer
    Protected miAPT As Double
    Protected miLwa As Double
    ''' <summary>
    ''' The first entry, EN, is the fallback language.
    ''' </summary>
    Protected lengList As New List(Of String) From {"EN", "DE", "ES", "FR", "HU", "IT", "NL", "PL"}
    ''' <summary>
    ''' Starts as the fallback EN, so oTxt searches EN until Idioma is set.
    ''' </summary>
    Dim _lengua As String = lengList.First
    Protected _xCodigo As String
#End Region

#Region "Propiedades"
    Public WriteOnly Property NuevoCodigo As String Implements IClapetas.NuevoCodigo
        Set(value As String)
            _xCodigo = value
        End Set
    End Property
    Public WriteOnly Property Idioma As String Implements IClapetas.Idioma
        Set(value As String)
            ' A code outside the list, such as "es" in lower case or Nothing, falls back to EN, so
            ' _lengua always holds one of the eight codes.
            _lengua = If(lengList.Contains(value), value, lengList.First)
        End Set
    End Property
    Public ReadOnly Property Mensaje As String Implements IClapetas.Mensaje
        Get
            Return miMensaje
        End Get
    End Property
    Public ReadOnly Property Contador As Integer Implements IClapetas.Contador
        Get
            Return miConteo
        End Get
    End Property
    Public ReadOnly Property Total As Integer Implements IClapetas.Total
        Get
            Return miTotal
        End Get
    End Property
    Public WriteOnly Property TIPO As String Implements IClapetas.TIPO
        Set(value As String)
            miTIPO = value
        End Set
    End Property
    Public WriteOnly Property NW As Integer Implements IClapetas.NW
        Set(value As Integer)
            miNW = value
        End Set
    End Property
    Public WriteOnly Property NWx As Integer Implements IClapetas.NWx
        Set(value As Integer)
            miNWx = value
        End Set
    End Property
    Public WriteOnly Property B As Integer Implements IClapetas.B
        Set(value As Integer)
            miB = value
        End Set
    End Property
    Public WriteOnly Property Bx As Integer Implements IClapetas.Bx
        Set(value As Integer)
            miBx = value
        End Set
    End Property
    Public WriteOnly Property H As Integer Implements IClapetas.H
        Set(value As Integer)
            miH = value
        End Set
    End Property
    Public WriteOnly Property Hx As Integer Implements IClapetas.Hx
        Set(value As Integer)
            miHx = value
        End Set
    End Property
    Public WriteOnly Property L As Integer Implements IClapetas.L
        Set(value As Integer)
            miL = value
        End Set
    End Property
    Public WriteOnly Property Lx As Integer Implements IClapetas.Lx
        Set(value As Integer)
            miLx = value
        End Set
    End Property
    Public WriteOnly Property Angulo As Integer Implements IClapetas.Angulo
        Set(value As Integer)
            miAngulo = value
        End Set
    End Property
    Public WriteOnly Property Aire As String Implements IClapetas.Aire
        Set(value As String)
            miAire = value
        End Set
    End Property
    Public WriteOnly Property Compuerta As Integer Implements IClapetas.Compuerta
        Set(value As Integer)
            miCompuerta = value
        End Set
    End Property
    Public WriteOnly Property Opciones As String Implements IClapetas.Opciones
        Set(value As String)
            miOpciones = value
        End Set
    End Property
    Public WriteOnly Property VSTIRN As Double Implements IClapetas.VSTIRN
        Set(value As Double)
            miVSTIRN = value
        End Set
    End Property
    Public WriteOnly Property Vleck As Integer Implements IClapetas.Vleck
        Set(value As Integer)
            miVleck = value
        End Set
    End Property
    Public WriteOnly Property VZU As Integer Implements IClapetas.VZU
        Set(value As Integer)
            miVzu = value
        End Set
    End Property
    Public WriteOnly Property APT As Double Implements IClapetas.APT
        Set(value As Double)
            miAPT = value
        End Set
    End Property
    Public WriteOnly Property LWA As Double Implements IClapetas.LWA
        Set(value As Double)
            miLwa = value
        End Set
    End Property
    ''' <summary>
    ''' Each limit is a pair, index 0 the lower bound and index 1 the upper bound.
    ''' </summary>
    Public Property VSTIRNLim As Double() Implements IClapetas.VSTIRNLim
    ''' <summary>
    ''' Same two-element layout as VSTIRNLim; as auto-properties with no initializer they stay
    ''' Nothing until assigned, so reading index 0 before that throws.
    ''' </summary>
    Public Property VLECKLim As Integer() Implements IClapetas.VLECKLim
    Public Property VZULim As Integer() Implements IClapetas.VZULim
    Public Property AptLim As Integer() Implements IClapetas.AptLim
    Public Property LwaLim As Integer() Implements IClapetas.LwaLim
#End Region

#Region "METODOS"
    ''' <summary>
    ''' Returns the table itself, not a copy, so rows the caller adds or removes show in later
    ''' reads.
    ''' </summary>
    Public ReadOnly Property getModelos As DataTable Implements IClapetas.getModelos
        Get
            Return dtModelos
        End Get
    End Property
    Public Overridable ReadOnly Property getClapetas As List(Of ClapetaDTO) Implements IClapetas.getClapetas
        Get
            Return listClapetas
        End Get
    End Property

    ''' <summary>
    ''' Decides whether a computed row is kept; derived classes give the rules.
    ''' </summary>
    Protected Overridable Function lineaValida(ByVal linACT As DataRow) As Boolean Implements IClapetas.lineaValida
        ' The base rule checks only that the six calculated columns hold numbers; an override can
        ' call revisaLineaNumeros and add its own tests.
        Return revisaLineaNumeros(linACT)
    End Function

    ''' <summary>
    ''' The values that the calculation fills must all be numbers.
    ''' </summary>
    Public Function revisaLineaNumeros(linACT As DataRow) As Boolean
        Try
            ' A column missing from the row makes Item throw ArgumentException, caught below as a
            ' rejection, so a table without one of these six columns rejects every row.
            For Each col As String In {"ANGULO", "VSTIRN", "VLECK", "VZU", "APT", "LWA"}
                ' A fresh row from addLin holds 0 in these columns and passes; a DBNull value
                ' fails IsNumeric and rejects the row.
                If Not IsNumeric(linACT.Item(col)) Then Return False
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs once, from the constructor; these column names are the keys that addLin, RowToObject
    ''' and revisaLineaNumeros read, so a rename must be made in all of them.
    ''' </summary>
    Private Sub CreaTipos()
        dtModelos.TableName = "Clapetas"
        dtModelos.Columns.Add("TIPO", GetType(String))
        dtModelos.Columns.Add("NW", GetType(Integer))
        dtModelos.Columns.Add("B", GetType(Integer))
        dtModelos.Columns.Add("H", GetType(Integer))
        dtModelos.Columns.Add("L", GetType(Integer))
        dtModelos.Columns.Add("AIRE", GetType(String))
        dtModelos.Columns.Add("COMPUERTA", GetType(Integer))
        dtModelos.Columns.Add("OPCIONES", GetType(String))
        dtModelos.Columns.Add("ANGULO", GetType(Integer))
        dtModelos.Columns.Add("VSTIRN", GetType(Double))
        dtModelos.Columns.Add("VLECK", GetType(Double))
        dtModelos.Columns.Add("VZU", GetType(Integer))
        dtModelos.Columns.Add("LWA", GetType(Integer))
        dtModelos.Columns.Add("APT", GetType(Integer))
        ' One column per octave band from 63 to 8000, in the same band order as the other band
        ' columns and DTOs.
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
        dtModelos.AcceptChanges()
    End Sub

    ''' <summary>
    ''' NewRow only creates the row; the caller adds it to the table.
    ''' </summary>
    Public Function addLin(ByRef dtModelos As DataTable) As DataRow Implements IClapetas.addLin
        ' NewRow gives each column its DefaultValue, which is DBNull where none is set; the loop
        ' then replaces every one.
        Dim li = dtModelos.NewRow
        For Each col As DataColumn In dtModelos.Columns
            ' Strings get "" and every other column gets Integer 0, which the Double columns
            ' convert, so a fresh row holds no DBNull for RowToObject to trip on.
            li.Item(col) = If(col.DataType Is GetType(String), CObj(""), CObj(0))
        Next
        ' Me.GetType gives the runtime type, so a derived class compiled into another assembly
        ' stamps that assembly's version.
        li.Item("DLLVERSION") = Me.GetType.Assembly.GetName.Version.ToString
        Return li
    End Function

    Public Overridable Sub RowToObject(ByVal l As DataRow) Implements IClapetas.RowToObject
        Try
            ' Any failed read or conversion, such as a missing column, drops the row silently, so
            ' getClapetas can hold fewer items than rows passed in.
            listClapetas.Add(New ClapetaDTO With {
                .TIPO = l.Item("TIPO"), .NW = l.Item("NW"), .B = l.Item("B"), .H = l.Item("H"), .L = l.Item("L"),
                .ANGULO = l.Item("ANGULO"), .AIRE = l.Item("AIRE"), .COMPUERTA = l.Item("COMPUERTA"), .OPCIONES = l.Item("OPCIONES"),
                .VSTIRN = l.Item("VSTIRN"), .VLECK = l.Item("VLECK"), .VZU = l.Item("VZU"), .LWA = l.Item("LWA"), .APT = l.Item("APT"),
                .F63str = l.Item("F63str"), .F125str = l.Item("F125str"), .F250str = l.Item("F250str"), .F500str = l.Item("F500str"),
                .F1000str = l.Item("F1000str"), .F2000str = l.Item("F2000str"), .F4000str = l.Item("F4000str"), .F8000str = l.Item("F8000str"),
                .PRECIO = l.Item("PRECIO"), .PG = l.Item("PG"), .DLLVERSION = l.Item("DLLVERSION"),
                .CODIGO = l.Item("CODIGO"), .TEXTO = l.Item("TEXTO"), .DC_TEXTO = l.Item("DC_TEXTO")})
        Catch ex As Exception
        End Try
    End Sub

    Public Function cuadroFN(tipo As String) As List(Of ObjCuadroFn) Implements IClapetas.cuadroFN
        ' Each call builds a new CamposFuncion, which reads the embedded file again; a tipo with
        ' no matching rows yields an empty list.
        Return New CuadroFN.Services.CamposFuncion(tipo).cuadros
    End Function

    ''' <summary>
    ''' Returns an empty string for every code until overridden.
    ''' </summary>
    Public Overridable Function Descripcion(codigo As String) As String Implements IClapetas.Descripcion
        Return ""
    End Function

    ''' <summary>
    ''' Text of Var and Opc in the current language, falling back to EN; Nothing when there is none.
    ''' </summary>
    Friend Function oTxt(Var As String, Optional Opc As String = "--") As String
        Try
            ' Loaded only on first use; the second table, index 1, of the TXT data set holds the
            ' idioma, var, opc and texto columns queried below.
            If _xTextos Is Nothing Then _xTextos = SLdata.sacaDatos("TXT").Tables(1)
            ' Current language first, then EN; when _lengua is EN the same query just runs twice
            ' with the same result.
            For Each leng As String In {_lengua, lengList.First}
                ' Quotes are doubled for the filter syntax, so Var it's becomes 'it''s'; _lengua
                ' needs none because Idioma only stores codes from lengList.
                Dim filas = _xTextos.Select(String.Format("idioma = '{0}' AND var = '{1}' AND opc = '{2}'", leng, Var.Replace("'", "''"), Opc.Replace("'", "''")))
                ' With several matches only the first row's texto is returned.
                If filas.Length > 0 Then Return filas(0)("texto")
            Next
            Return Nothing
        Catch ex As Exception
            ' Failures, including a Nothing Var or Opc whose Replace throws, give Nothing just as
            ' a missing text does.
            Return Nothing
        End Try
    End Function

    Sub New()
        ' The base constructor runs before any derived constructor body, so the columns already
        ' exist when a derived class starts.
        CreaTipos()
    End Sub

    ''' <summary>
    ''' Does nothing here, leaving dtModelos empty until a derived class overrides it.
    ''' </summary>
    Public Overridable Sub misModelos() Implements IClapetas.misModelos
        'Debe ser sobreescrito en las clases derivadas
    End Sub
#End Region

End Class
End Namespace
