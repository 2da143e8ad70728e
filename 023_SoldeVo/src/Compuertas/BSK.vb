Imports SoldeVo.HVAC

'''<summary>
''' Interfaz para la caracterización de las Compuertas BK que conste de :
''' VZU, Vs, Ap, Lw(A). 
'''</summary>
Namespace Compuertas
    ''' <summary>
    ''' Base contract for the BK families. IBKR adds diameter and IBKQ adds base and height on top
    ''' of it. The PEN, AEN, BSKRPR and BSKRPREU interfaces below do not inherit from it and declare
    ''' their own members instead. So code written against IBK cannot take those objects, and a
    ''' change made here does not reach them.
    ''' </summary>
    Public Interface IBK
        ''' <summary>
        ''' Recupera el texto de la línea indicada
        ''' </summary>
        Function sacaTexto(ByVal l As DataRow) As String

        ''' <summary>
        ''' Recupera el código de la línea indicada
        ''' </summary>
        Function creaCodigo(ByVal l As DataRow) As String

        ''' <summary>
        ''' These four are read-only. Only the implementation sets them, and the interface gives
        ''' callers no way to reset them between runs.
        ''' </summary>
        ReadOnly Property VsOut() As Boolean
        ReadOnly Property Mensaje() As String
        ReadOnly Property Contador() As Integer
        ReadOnly Property Total() As Integer

        ''' <summary>
        ''' Recupera o asigna el modelo de la válvula
        ''' </summary>
        WriteOnly Property Modelo() As String

        ''' <summary>
        ''' Recupera o asigna el Ángulo de Apertura de la compuerta o el Flujo de aire (VZU)
        ''' </summary>
        WriteOnly Property VZU() As Integer

        ''' <summary>
        ''' Recupera o asigna la Velocidad de Salida
        ''' </summary>
        WriteOnly Property VS() As Double

        ''' <summary>
        ''' Recupera o asigna la Presión Diferencial
        ''' </summary>
        WriteOnly Property AP() As Double

        ''' <summary>
        ''' Recupera o asigna el Nivel de Pressión Acústica
        ''' </summary>
        WriteOnly Property Lwa() As Double

        ''' <summary>
        ''' Recupera o asigna el código de ejecución del actuador
        ''' </summary>
        WriteOnly Property EJECUTA() As String

        ''' <summary>
        ''' Recupera o asigna el código del actuador
        ''' </summary>
        WriteOnly Property ACTUADOR() As String

        ''' <summary>
        ''' Recupera o asigna el modelo del servicio post-venta
        ''' </summary>
        WriteOnly Property ASG() As String

        ''' <summary>
        ''' Each limit is passed as a plain array. The interface fixes neither its length nor the
        ''' order of its bounds, so both follow the implementation.
        ''' </summary>
        WriteOnly Property limitesVZU() As Double()
        WriteOnly Property limitesVS() As Double()
        WriteOnly Property limitesAP() As Double()
        WriteOnly Property limitesLWA() As Double()
        WriteOnly Property todosReg() As Boolean

        ''' <summary>
        ''' Recupera los modelos de Compuerta BK
        ''' </summary>
        ReadOnly Property getModelos() As DataTable

        ''' <summary>
        ''' Recupera el límite del Flujo de Aire para el modelo elegido [m³/h]
        ''' </summary>
        ReadOnly Property VzuLimRRSRRC(ByVal nw As Integer) As Integer()

        ''' <summary>
        ''' Recupera el límite para la Velocidad de Salida para el modelo elegido [m/s]
        ''' </summary>
        ReadOnly Property VsLim(ByVal modelo As String) As Double()

        ''' <summary>
        ''' Recupera el límite para la Presión Dinámica para el modelo elegido [Pa]
        ''' </summary>
        ReadOnly Property AptLim(ByVal modelo As String) As Integer()

        ''' <summary>
        ''' Recupera el límite para el Nivel de Presión Acústica para el modelo elegido [dBA]
        ''' </summary>
        ReadOnly Property LwaLim(ByVal modelo As String) As Integer()

        ''' <summary>
        ''' Recupera o asigna la longitud de los caracteres del código
        ''' </summary>
        WriteOnly Property largo() As Integer

        ''' <summary>
        ''' Recupera los distintas valores posibles para Longitud del modelo elegido
        ''' </summary>
        ReadOnly Property longitudes(ByVal modelo As String) As String()

        ''' <summary>
        ''' Recupera o asigna el idioma del listado 
        ''' </summary>
        WriteOnly Property Idioma() As String

        ''' <summary>
        ''' Recupera el listado de objetos BK
        ''' </summary>
        ReadOnly Property getBK() As List(Of objBK)

        ''' <summary>
        ''' Inicia los valores iniciales en la creación de una válvula
        ''' </summary>
        Sub Iniciame()

        ''' <summary>
        ''' Takes no arguments. Model, limits, language and sizes reach it only through the set-only
        ''' properties above, so those must be set before it is called.
        ''' </summary>
        Sub misModelos()
    End Interface

    '''<summary>
    ''' Interfaz para la caracterización de las Compuertas RBK que conste de :
    ''' VZU, Vs, Ap, Lw(A). 
    '''</summary>
    Public Interface IBKR
        Inherits IBK

        ''' <summary>
        ''' Recupera o asigna el indice del diámetro de la Compuerta RBK
        ''' </summary>
        WriteOnly Property DiametroX() As Integer

        ''' <summary>
        ''' Recupera o asigna el diámetro de Compuerta RBK
        ''' </summary>
        WriteOnly Property Diametro() As Integer

        ''' <summary>
        ''' Recupera el listado de objetos BK
        ''' </summary>
        ReadOnly Property getBKR() As List(Of objBKR)

        ''' <summary>
        ''' Recupera el límite para las Longitudes para el modelo elegido [mm]
        ''' </summary>
        ReadOnly Property dLim(ByVal modelo As String) As Integer()
    End Interface

    '''<summary>
    ''' Interfaz para la caracterización de las Compuertas QBK que conste de : 
    ''' VZU, Vs, Ap, Lwa. 
    '''</summary>
    Public Interface IBKQ
        Inherits IBK

        ''' <summary>
        ''' Recupera o asigna el indice de la Base de la Compuerta QBK
        ''' </summary>
        WriteOnly Property BaseX() As Integer

        ''' <summary>
        ''' Recupera o asigna el indice de Altura de la Compuerta QBK
        ''' </summary>
        WriteOnly Property AlturaX() As Integer

        ''' <summary>
        ''' Recupera o asigna la Base de Compuerta QBK
        ''' </summary>
        WriteOnly Property Base() As Integer

        ''' <summary>
        ''' Recupera o asigna la Altura de Compuerta QBK
        ''' </summary>
        WriteOnly Property Altura() As Integer

        ''' <summary>
        ''' Recupera el listado de objetos BK
        ''' </summary>
        ReadOnly Property getBKQ() As List(Of objBKQ)

        ''' <summary>
        ''' Recupera los distintos valores de altura para el modelo elegido
        ''' </summary>
        ReadOnly Property alturas(ByVal modelo As String) As String()

        ''' <summary>
        ''' Recupera el límite para la Base para el modelo elegido [mm]
        ''' </summary>
        ReadOnly Property bLim(ByVal modelo As String) As Integer()

        ''' <summary>
        ''' Recupera el límite para la Altura para el modelo elegido [mm]
        ''' </summary>
        ReadOnly Property hLim(ByVal modelo As String) As Integer()
    End Interface

    '''<summary>
    ''' Interfaz para la caracterización de las Compuertas PEN que conste de :
    '''  VZU, Vs, Ap, Lw(A).
    '''</summary>
    Public Interface IBKPEN
        ''' <summary>
        ''' Recupera o asigna el código para generar una compuerta
        ''' </summary>
        WriteOnly Property NuevoCodigo() As String

        ''' <summary>
        ''' Recupera la etiqueta para el código indicadoo
        ''' </summary>
        Function descripcion(ByVal codigo As String) As String

        ''' <summary>
        ''' IBKPEN repeats most of IBK instead of inheriting it. It has NuevoCodigo and descripcion
        ''' in place of sacaTexto and creaCodigo, and it has no EJECUTA, ACTUADOR or largo.
        ''' </summary>
        ReadOnly Property Mensaje() As String
        ReadOnly Property Contador() As Integer
        ReadOnly Property Total() As Integer
        ReadOnly Property VsOut() As Boolean

        ''' <summary>
        ''' Recupera o asigna el modelo de la válvula
        ''' </summary>
        WriteOnly Property Modelo() As String

        ''' <summary>
        ''' Recupera o asigna el Ángulo de Apertura de la compuerta o el Flujo de aire (VZU)
        ''' </summary>
        WriteOnly Property VZU() As Integer

        ''' <summary>
        ''' Recupera o asigna la Velocidad de Salida
        ''' </summary>
        WriteOnly Property VS() As Double

        ''' <summary>
        ''' Recupera o asigna la Presión Diferencial
        ''' </summary>
        WriteOnly Property AP() As Double

        ''' <summary>
        ''' Recupera o asigna el Nivel de Pressión Acústica
        ''' </summary>
        WriteOnly Property Lwa() As Double

        ''' <summary>
        ''' Like every input in these interfaces, ASG is set-only, so callers cannot read it back
        ''' through this type.
        ''' </summary>
        WriteOnly Property ASG() As String

        WriteOnly Property limitesVZU() As Double()
        WriteOnly Property limitesVS() As Double()
        WriteOnly Property limitesAP() As Double()
        WriteOnly Property limitesLWA() As Double()
        WriteOnly Property todosReg() As Boolean

        ReadOnly Property getModelos() As DataTable

        ''' <summary>
        ''' Unlike the IBK getters, these limit getters take no model argument. Any dependence on
        ''' the model has to come from state set earlier, such as Modelo.
        ''' </summary>
        ReadOnly Property VsLim() As Double()
        ReadOnly Property AptLim() As Integer()
        ReadOnly Property LwaLim() As Integer()

        ''' <summary>
        ''' Recupera o asigna la base de la compuerta
        ''' </summary>
        WriteOnly Property Base() As Integer

        ''' <summary>
        ''' Recupera o asigna el índice de la base de la compuerta
        ''' </summary>
        WriteOnly Property BaseX() As Integer

        ''' <summary>
        ''' Recupera los distintos valores de base
        ''' </summary>
        ReadOnly Property bases() As String()

        ''' <summary>
        ''' Recupera o asigna la altura de la compuerta
        ''' </summary>
        WriteOnly Property Altura() As Integer

        ''' <summary>
        ''' Recupera o asigana el índice de la altura de la compuerta
        ''' </summary>
        WriteOnly Property AlturaX() As Integer

        ''' <summary>
        ''' Recupera los distintos valores de altura
        ''' </summary>
        ReadOnly Property alturas() As String()

        ''' <summary>
        ''' Recupera o asigna el idioma del listado 
        ''' </summary>
        WriteOnly Property Idioma() As String

        ''' <summary>
        ''' Recupera el listado de objetos BK
        ''' </summary>
        ReadOnly Property getBKPEN() As List(Of objBKPEN)

        ''' <summary>
        ''' Inicia los valores iniciales en la creación de una válvula
        ''' </summary>
        Sub Iniciame()

        ''' <summary>
        ''' Same rule as IBK.misModelos: set the model, sizes and limits first, because nothing is
        ''' passed in.
        ''' </summary>
        Sub misModelos()

    End Interface

    '''<summary>
    ''' Interfaz para la caracterización de las Compuertas AEN que conste de :
    ''' </summary>
    Public Interface IBKAEN
        ''' <summary>
        ''' Recupera o asigna el código para generar una compuerta
        ''' </summary>
        WriteOnly Property NuevoCodigo() As String

        ''' <summary>
        ''' Recupera la etiqueta para el código indicadoo
        ''' </summary>
        Function descripcion(ByVal codigo As String) As String

        ''' <summary>
        ''' IBKAEN is also standalone. It has the same members as IBKPEN plus Longitud and
        ''' Longitudes.
        ''' </summary>
        ReadOnly Property Mensaje() As String
        ReadOnly Property Contador() As Integer
        ReadOnly Property Total() As Integer
        ReadOnly Property VsOut() As Boolean

        ''' <summary>
        ''' Recupera o asigna el modelo de la válvula
        ''' </summary>
        WriteOnly Property Modelo() As String

        ''' <summary>
        ''' Recupera o asigna el Ángulo de Apertura de la compuerta o el Flujo de aire (VZU)
        ''' </summary>
        WriteOnly Property VZU() As Integer

        ''' <summary>
        ''' Recupera o asigna la Velocidad de Salida
        ''' </summary>
        WriteOnly Property VS() As Double

        ''' <summary>
        ''' Recupera o asigna la Presión Diferencial
        ''' </summary>
        WriteOnly Property AP() As Double

        ''' <summary>
        ''' Recupera o asigna el Nivel de Pressión Acústica
        ''' </summary>
        WriteOnly Property Lwa() As Double

        WriteOnly Property ASG() As String

        WriteOnly Property limitesVZU() As Double()
        WriteOnly Property limitesVS() As Double()
        WriteOnly Property limitesAP() As Double()
        WriteOnly Property limitesLWA() As Double()
        WriteOnly Property todosReg() As Boolean

        ReadOnly Property getModelos() As DataTable

        ''' <summary>
        ''' As in IBKPEN, these take no model argument and read whatever state has already been set.
        ''' </summary>
        ReadOnly Property VsLim() As Double()
        ReadOnly Property AptLim() As Integer()
        ReadOnly Property LwaLim() As Integer()

        ''' <summary>
        ''' Recupera o asigna la BASE
        ''' </summary>
        WriteOnly Property Base() As Integer

        ''' <summary>
        ''' Recupera o asigna el índice de la BASE
        ''' </summary>
        WriteOnly Property BaseX() As Integer

        ''' <summary>
        ''' Recupera lo posibles valores de BASE
        ''' </summary>
        ReadOnly Property Bases() As String()

        ''' <summary>
        ''' Recupera o asigna la ALTURA
        ''' </summary>
        WriteOnly Property Altura() As Integer

        ''' <summary>
        ''' Recupera o asigna el índice de la ALTURA
        ''' </summary>
        WriteOnly Property AlturaX() As Integer

        ''' <summary>
        ''' Recupera los distintas valores posibles para ALTURA
        ''' </summary>
        ReadOnly Property Alturas() As String()


        ''' <summary>
        ''' Recupera o asigna la Longitud
        ''' </summary>
        WriteOnly Property Longitud() As Integer

        ''' <summary>
        ''' Recupera los distintas valores posibles para Longitud
        ''' </summary>
        ReadOnly Property Longitudes() As String()

        ''' <summary>
        ''' Recupera o asigna el idioma del listado 
        ''' </summary>
        WriteOnly Property Idioma() As String

        ''' <summary>
        ''' Recupera el listado de objetos BK
        ''' </summary>
        ReadOnly Property getBKAEN() As List(Of objBKAEN)

        ''' <summary>
        ''' Inicia los valores iniciales en la creación de una válvula
        ''' </summary>
        Sub Iniciame()

        ''' <summary>
        ''' Needs the set-only inputs assigned beforehand, like the other misModelos declarations.
        ''' </summary>
        Sub misModelos()

    End Interface


    '''<summary>
    ''' Interfaz para la caracterización de las Compuertas BSKRPR que conste de :
    ''' </summary>
    Public Interface IBSKRPR
        ''' <summary>
        ''' Recupera o asigna el código para generar una compuerta
        ''' </summary>
        WriteOnly Property NuevoCodigo() As String

        ''' <summary>
        ''' Recupera la etiqueta para el código indicadoo
        ''' </summary>
        Function descripcion(ByVal codigo As String) As String

        ''' <summary>
        ''' IBSKRPR is standalone as well. It is sized by diameter and length rather than base and
        ''' height.
        ''' </summary>
        ReadOnly Property Mensaje() As String
        ReadOnly Property Contador() As Integer
        ReadOnly Property Total() As Integer
        ReadOnly Property VsOut() As Boolean

        ''' <summary>
        ''' Recupera o asigna el modelo de la válvula
        ''' </summary>
        WriteOnly Property Modelo() As String

        ''' <summary>
        ''' Recupera o asigna el Ángulo de Apertura de la compuerta o el Flujo de aire (VZU)
        ''' </summary>
        WriteOnly Property VZU() As Integer

        ''' <summary>
        ''' Recupera o asigna la Velocidad de Salida
        ''' </summary>
        WriteOnly Property VS() As Double

        ''' <summary>
        ''' Recupera o asigna la Presión Diferencial
        ''' </summary>
        WriteOnly Property AP() As Double

        ''' <summary>
        ''' Recupera o asigna el Nivel de Pressión Acústica
        ''' </summary>
        WriteOnly Property Lwa() As Double

        ''' <summary>
        ''' EJECUTA and ACTUADOR exist here and in IBK but not in IBKPEN or IBKAEN. Callers handling
        ''' several families cannot set them through one shared type.
        ''' </summary>
        WriteOnly Property ASG() As String
        WriteOnly Property EJECUTA() As String
        WriteOnly Property ACTUADOR() As String

        WriteOnly Property limitesVZU() As Double()
        WriteOnly Property limitesVS() As Double()
        WriteOnly Property limitesAP() As Double()
        WriteOnly Property limitesLWA() As Double()
        WriteOnly Property todosReg() As Boolean

        ReadOnly Property getModelos() As DataTable

        ReadOnly Property VsLim() As Double()
        ReadOnly Property AptLim() As Integer()
        ReadOnly Property LwaLim() As Integer()


        ''' <summary>
        ''' Recupera o asigna la Longitud
        ''' </summary>
        WriteOnly Property Longitud() As Integer

        ''' <summary>
        ''' Recupera los distintas valores posibles para Diámetro
        ''' </summary>
        ReadOnly Property Diametros() As String()

        ''' <summary>
        ''' Diametro and DiametroX both set the diameter, one as a value and one as an index. The
        ''' interface does not say which one applies when both are set.
        ''' </summary>
        WriteOnly Property Diametro() As Integer
        WriteOnly Property DiametroX() As Integer
        ''' <summary>
        ''' VB keywords are case-insensitive, so wRIteOnly declares an ordinary WriteOnly property.
        ''' </summary>
        wRIteOnly Property Idioma() As String


        ''' <summary>
        ''' Recupera el listado de objetos BK
        ''' </summary>
        ReadOnly Property getBSKRPR() As List(Of objBSKRPR)

        ''' <summary>
        ''' Inicia los valores iniciales en la creación de una válvula
        ''' </summary>
        Sub Iniciame()

        Sub misModelos()

    End Interface
    ''' <summary>
    ''' IBSKRPREU matches IBSKRPR member for member, except that its list getter returns
    ''' objBSKRPREU. The two share no base interface, so any member added or changed in one must be
    ''' repeated in the other.
    ''' </summary>
    Public Interface IBSKRPREU
        ''' <summary>
        ''' Recupera o asigna el código para generar una compuerta
        ''' </summary>
        WriteOnly Property NuevoCodigo() As String

        ''' <summary>
        ''' Recupera la etiqueta para el código indicadoo
        ''' </summary>
        Function descripcion(ByVal codigo As String) As String

        ReadOnly Property Mensaje() As String
        ReadOnly Property Contador() As Integer
        ReadOnly Property Total() As Integer
        ReadOnly Property VsOut() As Boolean

        ''' <summary>
        ''' Recupera o asigna el modelo de la válvula
        ''' </summary>
        WriteOnly Property Modelo() As String

        ''' <summary>
        ''' Recupera o asigna el Ángulo de Apertura de la compuerta o el Flujo de aire (VZU)
        ''' </summary>
        WriteOnly Property VZU() As Integer

        ''' <summary>
        ''' Recupera o asigna la Velocidad de Salida
        ''' </summary>
        WriteOnly Property VS() As Double

        ''' <summary>
        ''' Recupera o asigna la Presión Diferencial
        ''' </summary>
        WriteOnly Property AP() As Double

        ''' <summary>
        ''' Recupera o asigna el Nivel de Pressión Acústica
        ''' </summary>
        WriteOnly Property Lwa() As Double

        WriteOnly Property ASG() As String
        WriteOnly Property EJECUTA() As String
        WriteOnly Property ACTUADOR() As String

        WriteOnly Property limitesVZU() As Double()
        WriteOnly Property limitesVS() As Double()
        WriteOnly Property limitesAP() As Double()
        WriteOnly Property limitesLWA() As Double()
        WriteOnly Property todosReg() As Boolean

        ReadOnly Property getModelos() As DataTable

        ReadOnly Property VsLim() As Double()
        ReadOnly Property AptLim() As Integer()
        ReadOnly Property LwaLim() As Integer()


        ''' <summary>
        ''' Recupera o asigna la Longitud
        ''' </summary>
        WriteOnly Property Longitud() As Integer

        ''' <summary>
        ''' Recupera los distintas valores posibles para Diámetro
        ''' </summary>
        ReadOnly Property Diametros() As String()

        WriteOnly Property Diametro() As Integer
        WriteOnly Property DiametroX() As Integer
        wRIteOnly Property Idioma() As String


        ''' <summary>
        ''' Recupera el listado de objetos BK
        ''' </summary>
        ReadOnly Property getBSKRPREU() As List(Of objBSKRPREU)

        ''' <summary>
        ''' Inicia los valores iniciales en la creación de una válvula
        ''' </summary>
        Sub Iniciame()

        ''' <summary>
        ''' Same calling rule as IBSKRPR.misModelos: all inputs go through the setters first.
        ''' </summary>
        Sub misModelos()

    End Interface
End Namespace
