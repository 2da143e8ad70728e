Namespace calculo
''' <summary>
''' Clase que contiene los coeficientes de un polinomio y el grado de éste.
''' </summary>
''' <remarks></remarks>
Public Class clsPoli
    ''' <summary>
    ''' Coefficients are stored highest degree first, so {2, 3, 4} is 2x² + 3x + 4.
    ''' </summary>
    Private coefs() As Double = Nothing
    ''' <summary>
    ''' Pasamos en un array los coeficientes del polinomio ordenados de mayor a menor grado
    ''' </summary>
    ''' <param name="coeficients">Array con los coeficientes del polinomio.</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal coeficients() As Double)
        ' Copies the array so that later changes by the caller don't alter this polynomial.
        coefs = coeficients.Clone
    End Sub
    ''' <summary>
    ''' Coeficientes del polinomio
    ''' </summary>
    ''' <value> Coefiecientes de polinomio</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Coeficients() As Double()
        Get
            ' Returns the stored array itself. Writing into it changes this polynomial.
            Return coefs
        End Get
    End Property
    ''' <summary>
    ''' Grado del polinomio
    ''' </summary>
    ''' <value>Grado de un polinomio</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Degree() As Integer
        Get
            ' Upper bound, not length: three coefficients give degree 2, and an empty array gives
            ' -1.
            Return coefs.GetUpperBound(0)
        End Get
    End Property
    ''' <summary>
    ''' Evalúa el polinomio para un valor concreto.
    ''' </summary>
    ''' <param name="x">Valor para el que quiere extraer el resultado de evaluar el polinomio.</param>
    ''' <returns>Valor obtenido de la evaluación del polinomio.</returns>
    ''' <remarks></remarks>
    Public Function Evaluate(ByVal x As Double) As Double
        Dim suma As Double = 0
        Dim exp As Double = 0
        ' {2, 3, 4} at x = 2 gives 8 + 6 + 4 = 18. x^0 is 1 even at x = 0, so the last coefficient
        ' is always added.
        Dim grado As Integer = coefs.GetUpperBound(0)
        Dim j As Integer
        For j = 0 To grado
            exp = Convert.ToDouble(grado - j)
            suma += coefs(j) * x ^ exp
        Next
        Return suma
    End Function
    ''' <summary>
    ''' Clona el objeto.
    ''' </summary>
    ''' <returns>Nuevo objeto polinomio</returns>
    ''' <remarks></remarks>
    Public Function Clone() As clsPoli
        Return New clsPoli(coefs.Clone())
    End Function
    ''' <summary>
    ''' Escalado de un polinomio.
    ''' </summary>
    ''' <param name="k">Cuantía de la escala del polinomio.</param>
    ''' <returns>Polinomio escalado.</returns>
    ''' <remarks></remarks>
    Public Function [Scale](ByVal k As Double) As clsPoli
        Dim m() As Double = coefs.Clone
        Dim j As Integer
        For j = 0 To m.Length - 1 Step +1
            m(j) = m(j) * k
        Next j
        Return New clsPoli(m)
    End Function
    ''' <summary>
    ''' Operador whose implement to object in order to sum the polynomy.
    ''' </summary>
    ''' <param name="a">Primer polinomio a sumar.</param>
    ''' <param name="b">Segundo polinomio a sumar.</param>
    ''' <returns> El resultado de la suma de dos polinomios.</returns>
    ''' <remarks></remarks>
    Public Shared Operator +(ByVal a As clsPoli, ByVal b As clsPoli) As clsPoli
        'Siempre el polinomio mayor es el que manda, por lo tanto, el
        'tamaño del array de los coeficientes del resultado siempre será de tamaño
        'del polinomio más grande, del que tenga mayor grado.
        Dim coefsA() As Double = a.Coeficients
        Dim coefsB() As Double = b.Coeficients
        Dim coefsAL As Integer = coefsA.GetLength(0)
        Dim coefsBL As Integer = coefsB.GetLength(0)
        Dim mayorCoef As Integer = 0
        'Calculamos el mayor número de coeficientes entre el polinomio A y B
        If coefsAL > coefsBL Then
            mayorCoef = coefsAL
        Else
            mayorCoef = coefsBL
        End If
        Dim coefsC(mayorCoef - 1) As Double
        Dim ac As Double = 0
        Dim bc As Double = 0
        ' Coefficients are paired by power, aligned at the end of each array. The shorter array
        ' counts as 0 for the higher powers it lacks.
        For j = mayorCoef - 1 To 0 Step -1
            If j >= mayorCoef - coefsAL Then
                ac = coefsA(j - mayorCoef + coefsAL)
            Else
                ac = 0
            End If
            If j >= mayorCoef - coefsBL Then
                bc = coefsB(j - mayorCoef + coefsBL)
            Else
                bc = 0
            End If
            coefsC(j) = ac + bc
        Next
        Dim ret As New clsPoli(coefsC)
        Return (ret)
    End Operator
    ''' <summary>
    ''' Operador que a implementa a objetos para que se pueda llevar a cabo la
    ''' resta de polinomios.
    ''' </summary>
    ''' <param name="a">Polinomio del que se desea restar otro.</param>
    ''' <param name="b">Polinomio que quiere restarse.</param>
    ''' <returns> El resultado de la resta de un polinomio a otro.</returns>
    ''' <remarks></remarks>
    Public Shared Operator -(ByVal a As clsPoli, ByVal b As clsPoli) As clsPoli
        ' Subtraction adds b scaled by -1, so coefficients are paired the same way as in +.
        Dim a2 As clsPoli = b.Scale(-1)
        Dim c As clsPoli = a + a2
        Return c
    End Operator

End Class
End Namespace
