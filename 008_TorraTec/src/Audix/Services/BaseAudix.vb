' Holds the shared state and helpers behind iAudix: input and result properties, limit arrays that
' lineaValida checks AudixDTO rows against, and multilingual texts read from five embedded XML
' resources. The constructor loads the text lists only when the runtime class is named Audix, the
' Idioma setter picks the language, and the oTxt functions look texts up by language, Var and Opc.
' Derived classes fill listAudix, miConteo, miTotal and miMensaje, which the read-only properties
' expose, and override the empty Descripcion and misModelos members. The limit arrays must be
' assigned before lineaValida runs, otherwise every row is rejected.
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports System.Xml.Serialization
Imports TorraTec.Audix.DTOs
Imports TorraTec.Textos.DTOs

Namespace Audix.Services
    Public Class BaseAudix
        Implements iAudix

        Protected calGen As calculo.General = New calculo.General

        #Region " Manejo de Idioma "

        ''' <summary>
        ''' Each list stays Nothing unless the constructor loads it, and the matching oTxt function
        ''' then returns Nothing for every lookup.
        ''' </summary>
        Private _xTextosAudix As List(Of TextoDTO)
        Private _xTextosADSA As List(Of TextoDTO)
        Private _xTextosADSC As List(Of TextoDTO)
        Private _xTextosADSX As List(Of TextoDTO)
        Private _xTextosADSXW As List(Of TextoDTO)

        ''' <summary>
        ''' Field initializers run in declaration order, so this list must stay above _lengua, which
        ''' reads its first entry; moved below, it would be Nothing there and construction would
        ''' fail.
        ''' </summary>
        Protected lengList As List(Of String) = New List(Of String) From {"EN", "DE", "ES", "FR", "HU", "IT", "NL", "PL"}
        Private _lengua As String = lengList.First
        ''' <summary>
        ''' Protected so derived classes can reach the code passed through NuevoCodigo; nothing in
        ''' this class reads it.
        ''' </summary>
        Protected _xCodigo As String

#End Region

        #Region " <Entrada/Salida> Protected "

        Protected VBocas As Boolean = False

#End Region

        #Region " Propiedades Devueltas al final de los Calculos "

        Public ReadOnly Property VelocidadBocas As Boolean Implements iAudix.VelocidadBocas
            Get
                Return VBocas
            End Get
        End Property

        Public WriteOnly Property NuevoCodigo As String Implements iAudix.NuevoCodigo
            Set(value As String)
                _xCodigo = value
            End Set
        End Property

        ''' <summary>
        ''' An unsupported code falls back to the first entry: "JP" becomes "EN", while "es" is kept
        ''' as typed and still matches "ES" rows later.
        ''' </summary>
        Public WriteOnly Property Idioma As String Implements iAudix.Idioma
            Set(value As String)
                ' Contains ignores case here, matching the later text lookups.
                _lengua = If(lengList.Contains(value, StringComparer.OrdinalIgnoreCase), value, lengList.First)
            End Set
        End Property

        ''' <summary>
        ''' These three read-only properties only expose fields that derived classes are expected to
        ''' set during their calculations.
        ''' </summary>
        Public ReadOnly Property Mensaje As String Implements iAudix.Mensaje
            Get
                Return miMensaje
            End Get
        End Property

        Public ReadOnly Property Contador As Integer Implements iAudix.Contador
            Get
                Return miConteo
            End Get
        End Property

        Public ReadOnly Property Total As Integer Implements iAudix.Total
            Get
                Return miTotal
            End Get
        End Property

        Public Property TIPO As String Implements iAudix.TIPO
        Public Property DIFUSOR As String Implements iAudix.DIFUSOR
        Public Property H As Integer Implements iAudix.H
        Public Property L As Integer Implements iAudix.L
        Public Property Aire As String Implements iAudix.Aire
        Public Property Compuerta As Integer Implements iAudix.Compuerta
        Public Property VZU As Integer Implements iAudix.VZU
        Public Property VAB As Integer Implements iAudix.VAB
        Public Property APTZU As Double Implements iAudix.APTZU
        Public Property APTAB As Double Implements iAudix.APTAB
        Public Property LWA As Double Implements iAudix.LWA
        Public Property LWAZU As Double Implements iAudix.LWAZU
        Public Property LWAAB As Double Implements iAudix.LWAAB

#End Region

        #Region " Limites Normales "

        ''' <summary>
        ''' Returns the field's own list object, so callers that add or remove items change the list
        ''' this instance holds.
        ''' </summary>
        Public Overridable ReadOnly Property getAudix As List(Of AudixDTO) Implements iAudix.getAudix
            Get
                Return listAudix
            End Get
        End Property

        ''' <summary>
        ''' Each array is read as {lower, upper} by lineaValida, and LwaLim serves LWAZU, LWAAB and
        ''' LWA alike.
        ''' </summary>
        Public Property VZULim As Integer() Implements iAudix.VZULim
        Public Property VABLim As Integer() Implements iAudix.VABLim
        Public Property AptZuLim As Integer() Implements iAudix.AptZuLim
        Public Property AptABLim As Integer() Implements iAudix.AptABLim
        Public Property LwaLim As Integer() Implements iAudix.LwaLim

#End Region

        #Region " <Entrada/Salida> Protected "

        Protected listAudix As List(Of AudixDTO) = New List(Of AudixDTO)
        ''' <summary>
        ''' miConteo backs Contador and miTotal backs Total; both start at zero until a derived
        ''' class sets them.
        ''' </summary>
        Protected miConteo, miTotal As Integer
        Protected miMensaje As String

        ' Validamos que los datos de la línea pasada como parámetro
        ' Cumplan con los límites (inferior y superior) necesarios.
        Protected Overridable Function lineaValida(linACT As AudixDTO) As Boolean Implements iBaseAudix.lineaValida
            ' A zero value skips the lower bound but is still compared with the upper one. With
            ' VZULim = {100, 500}, VZU 0 passes, 50 fails the lower bound and 600 fails the upper
            ' bound. Checks run in the order shown and the first failure returns False.
            Try

                ' Limites Normales
                If (linACT.VZU <> 0 AndAlso linACT.VZU < VZULim(0)) _
                    Or (linACT.VZU > VZULim(1)) Then

                    Return False

                End If
                If (linACT.VAB <> 0 AndAlso linACT.VAB < VABLim(0)) _
                    Or (linACT.VAB > VABLim(1)) Then

                    Return False

                End If
                ' One limit pair bounds all three sound values, so a row fails if any nonzero one
                ' lies outside LwaLim.
                If (linACT.LWAZU <> 0 AndAlso linACT.LWAZU < LwaLim(0)) _
                    Or (linACT.LWAZU > LwaLim(1)) Then

                    Return False

                End If
                If (linACT.LWAAB <> 0 AndAlso linACT.LWAAB < LwaLim(0)) _
                    Or (linACT.LWAAB > LwaLim(1)) Then

                    Return False

                End If
                If (linACT.LWA <> 0 AndAlso linACT.LWA < LwaLim(0)) _
                    Or (linACT.LWA > LwaLim(1)) Then

                    Return False

                End If
                ' The APT values are Double and the bounds Integer, so a value of 99.5 against a
                ' lower bound of 100 fails the check.
                If (linACT.APTZU <> 0 AndAlso linACT.APTZU < AptZuLim(0)) _
                    Or (linACT.APTZU > AptZuLim(1)) Then

                    Return False

                End If
                If (linACT.APTAB <> 0 AndAlso linACT.APTAB < AptABLim(0)) _
                    Or (linACT.APTAB > AptABLim(1)) Then

                    Return False

                End If

                ' Reached only when every field is zero or within its range.
                Return True

            Catch ex As Exception
                ' Any exception, such as an unassigned limit array or one with fewer than two
                ' items, makes the row invalid instead of propagating.
                Return False
            End Try
        End Function

#End Region

        #Region " Cuadros F/N's "

        ''' <summary>
        ''' Builds CamposFuncion for the given tipo and returns its cuadros; any exception from
        ''' construction is rethrown to the caller.
        ''' </summary>
        Public Function cuadroFN(tipo As String) As List(Of CuadroFN.DTOs.ObjCuadroFn) _
            Implements iAudix.cuadroFN

            Try

                Dim formulas As New CuadroFN.Services.CamposFuncion(tipo)

                Return formulas.cuadros

            Catch ex As Exception
                Throw ex
            End Try

        End Function

#End Region

        #Region " Cargar Textos "

        ''' <summary>
        ''' Each loader reads one embedded resource by manifest name, deserializes it into its own
        ''' container type and keeps only TextosList; the five differ only in container type and
        ''' target field.
        ''' </summary>
        Private Sub ChargeTextosAudix(File As String)

            ' If the resource name is not found, GetManifestResourceStream returns Nothing and the
            ' StreamReader constructor throws, so the exception leaves the constructor.
            Using Lectura = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(File))

                Dim _xmlLectura As New XmlSerializer(GetType(AudixTextosDTO(Of TextoDTO)))

                _xTextosAudix = DirectCast(_xmlLectura.Deserialize(Lectura), AudixTextosDTO(Of TextoDTO)).TextosList

            End Using

        End Sub

        Private Sub ChargeTextosADSA(File As String)

            Using Lectura = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(File))

                Dim _xmlLectura As New XmlSerializer(GetType(ADSATextosDTO(Of TextoDTO)))

                _xTextosADSA = DirectCast(_xmlLectura.Deserialize(Lectura), ADSATextosDTO(Of TextoDTO)).TextosList

            End Using

        End Sub

        Private Sub ChargeTextosADSC(File As String)

            Using Lectura = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(File))

                Dim _xmlLectura As New XmlSerializer(GetType(ADSCTextosDTO(Of TextoDTO)))

                _xTextosADSC = DirectCast(_xmlLectura.Deserialize(Lectura), ADSCTextosDTO(Of TextoDTO)).TextosList

            End Using

        End Sub

        Private Sub ChargeTextosADSX(File As String)

            Using Lectura = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(File))

                Dim _xmlLectura As New XmlSerializer(GetType(ADSXTextosDTO(Of TextoDTO)))

                _xTextosADSX = DirectCast(_xmlLectura.Deserialize(Lectura), ADSXTextosDTO(Of TextoDTO)).TextosList

            End Using

        End Sub

        Private Sub ChargeTextosADSXW(File As String)

            Using Lectura = New StreamReader(Assembly.GetExecutingAssembly.GetManifestResourceStream(File))

                Dim _xmlLectura As New XmlSerializer(GetType(ADSXWTextosDTO(Of TextoDTO)))

                _xTextosADSXW = DirectCast(_xmlLectura.Deserialize(Lectura), ADSXWTextosDTO(Of TextoDTO)).TextosList

            End Using

        End Sub

        #End Region

        #Region " Metodos de Aplicación Directa "

        ''' <summary>
        ''' Looks up the text whose trimmed Idioma, Var and Opc equal the current language, Var and
        ''' Opc, ignoring case; Opc defaults to "--" for rows with no option.
        ''' </summary>
        Friend Function oTxtAudix(Var As String, Optional Opc As String = "--") As String

            Try
                ' Single needs exactly one match: zero matches, duplicates, an unloaded list or a
                ' row with a Nothing field all throw and end in the Catch.
                Return _xTextosAudix.Single(Function(txt As TextoDTO) _
                                                txt.Idioma.Trim.Equals(_lengua, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
            Catch ex As Exception
                ' Callers must handle Nothing as "no text found", since every failure path ends
                ' here.
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Same lookup as oTxtAudix, over the list loaded by ChargeTextosADSA.
        ''' </summary>
        Friend Function oTxtADSA(Var As String, Optional Opc As String = "--") As String

            Try
                Return _xTextosADSA.Single(Function(txt As TextoDTO) _
                                                txt.Idioma.Trim.Equals(_lengua, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Same lookup as oTxtAudix, over the list loaded by ChargeTextosADSC.
        ''' </summary>
        Friend Function oTxtADSC(Var As String, Optional Opc As String = "--") As String

            Try
                Return _xTextosADSC.Single(Function(txt As TextoDTO) _
                                                txt.Idioma.Trim.Equals(_lengua, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Same lookup as oTxtAudix, over the list loaded by ChargeTextosADSX.
        ''' </summary>
        Friend Function oTxtADSX(Var As String, Optional Opc As String = "--") As String

            Try
                Return _xTextosADSX.Single(Function(txt As TextoDTO) _
                                                txt.Idioma.Trim.Equals(_lengua, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        ''' <summary>
        ''' Same lookup as oTxtAudix, over the list loaded by ChargeTextosADSXW.
        ''' </summary>
        Friend Function oTxtADSXW(Var As String, Optional Opc As String = "--") As String

            Try
                Return _xTextosADSXW.Single(Function(txt As TextoDTO) _
                                                txt.Idioma.Trim.Equals(_lengua, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Var.Trim.Equals(Var, StringComparison.InvariantCultureIgnoreCase) And
                                                txt.Opc.Trim.Equals(Opc, StringComparison.InvariantCultureIgnoreCase)).Texto
            Catch ex As Exception
                Return Nothing
            End Try

        End Function

        #End Region

        #Region " <Entrada/Salida> Publica "

        ''' <summary>
        ''' The base versions return an empty string for any code; derived classes override the ones
        ''' they support.
        ''' </summary>
        Public Overridable Function DescripcionAudix(codigo As String) As String Implements iAudix.DescripcionAudix
            Return ""
        End Function

        Public Overridable Function DescripcionADSA(codigo As String) As String Implements iAudix.DescripcionADSA
            Return ""
        End Function

        Public Overridable Function DescripcionADSC(codigo As String) As String Implements iAudix.DescripcionADSC
            Return ""
        End Function

        Public Overridable Function DescripcionADSX(codigo As String) As String Implements iAudix.DescripcionADSX
            Return ""
        End Function

        Public Overridable Function DescripcionADSXW(codigo As String) As String Implements iAudix.DescripcionADSXW
            Return ""
        End Function

#End Region

        #Region " <Entrada/Salida> dll "

        ''' <summary>
        ''' Texts are loaded here once per instance, so every new object deserializes all five
        ''' resources again.
        ''' </summary>
        Sub New()

            ' TypeName gives the runtime class name, so the texts load for an instance of a class
            ' named Audix but not for BaseAudix itself or for derived classes with other names.
            If TypeName(Me) = "Audix" Then

                ' All five resources are loaded in sequence, and a failure in any one stops
                ' construction before the later lists are loaded.
                ChargeTextosAudix("TorraTec.AudixTextos.xml")
                ChargeTextosADSA("TorraTec.ADSATextos.xml")
                ChargeTextosADSC("TorraTec.ADSCTextos.xml")
                ChargeTextosADSX("TorraTec.ADSXTextos.xml")
                ChargeTextosADSXW("TorraTec.ADSXWTextos.xml")
            End If

        End Sub

        ''' <summary>
        ''' Empty in the base class; derived classes override it.
        ''' </summary>
        Public Overridable Sub misModelos() Implements iAudix.misModelos

        End Sub

#End Region

    End Class
End Namespace
