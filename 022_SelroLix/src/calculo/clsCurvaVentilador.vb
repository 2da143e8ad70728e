Namespace calculo
''' <summary>
''' Curvas de un ventilador EC medidas a varias tensiones de control (V): a cada tensión la presión
''' disponible es un polinomio del caudal, Ps(V) = mp(0) + mp(1)·V + mp(2)·V² + ..., y la potencia
''' otro, W(V) = mw(0) + mw(1)·V + ...; vlMax es el caudal con presión nula. Entre dos tensiones se
''' interpola linealmente.
''' </summary>
Public Class clsCurvaVentilador

    Public Class Punto
        Public Velocidad As Double
        Public Mp() As Double
        Public Mw() As Double
        Public VlMax As Double
    End Class

    Private ReadOnly puntos As List(Of Punto)

    Public Sub New(lista As IEnumerable(Of Punto))
        puntos = lista.OrderBy(Function(p) p.Velocidad).ToList
    End Sub

    Public ReadOnly Property VelocidadMin As Double
        Get
            Return puntos.First.Velocidad
        End Get
    End Property
    Public ReadOnly Property VelocidadMax As Double
        Get
            Return puntos.Last.Velocidad
        End Get
    End Property

    Private Function entre(u As Double, f As Func(Of Punto, Double)) As Double
        If u <= puntos.First.Velocidad Then Return f(puntos.First)
        If u >= puntos.Last.Velocidad Then Return f(puntos.Last)
        For i As Integer = 1 To puntos.Count - 1
            If u <= puntos(i).Velocidad Then
                Return clsBateriaAgua.Interpola(u, puntos(i - 1).Velocidad, puntos(i).Velocidad, f(puntos(i - 1)), f(puntos(i)))
            End If
        Next
        Return f(puntos.Last)
    End Function

    ''' <summary>Caudal máximo (presión nula) a la tensión u.</summary>
    Public Function VlMax(u As Double) As Double
        Return entre(u, Function(p) p.VlMax)
    End Function
    ''' <summary>Presión disponible (Pa) con caudal v a la tensión u; nunca negativa.</summary>
    Public Function Ps(v As Double, u As Double) As Double
        Return Math.Max(entre(u, Function(p) clsBateriaAgua.Poli(v, p.Mp)), 0)
    End Function
    ''' <summary>Potencia absorbida (W) con caudal v a la tensión u.</summary>
    Public Function Potencia(v As Double, u As Double) As Double
        Return Math.Max(entre(u, Function(p) clsBateriaAgua.Poli(v, p.Mw)), 0)
    End Function
    ''' <summary>Caudal que da la presión ps a la tensión u; 0 si ps supera la presión a caudal nulo.</summary>
    Public Function Caudal(ps As Double, u As Double) As Double
        Dim a As Double = 0, b As Double = VlMax(u)
        If Me.Ps(0, u) < ps Then Return 0
        For i As Integer = 1 To 60
            Dim m As Double = (a + b) / 2
            If Me.Ps(m, u) > ps Then a = m Else b = m
        Next
        Return (a + b) / 2
    End Function
    ''' <summary>Tensión que da el caudal v con la presión ps; -1 si ni a la tensión máxima llega.</summary>
    Public Function Velocidad(v As Double, ps As Double) As Double
        Dim a As Double = VelocidadMin, b As Double = VelocidadMax
        If Me.Ps(v, b) < ps OrElse v > VlMax(b) Then Return -1
        If Me.Ps(v, a) >= ps AndAlso v <= VlMax(a) Then Return a
        For i As Integer = 1 To 60
            Dim m As Double = (a + b) / 2
            If Me.Ps(v, m) < ps OrElse v > VlMax(m) Then a = m Else b = m
        Next
        Return (a + b) / 2
    End Function
End Class
End Namespace
