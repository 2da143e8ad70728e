Imports System.Math
Imports System.Exception
Imports BELVOVIA.Calculators.Extensions

Namespace calculo
''' <summary>
''' Moist-air state plus a volume flow. Only flow, dry bulb, relative humidity, altitude and total
''' pressure are stored; every other property is recomputed on each read.
''' </summary>
Public Class AirFlow

    Dim mFlow As Flow = Nothing
    Dim mTs As Temperature = Nothing
    Dim mHr As Double = 0
    Dim mPt As Pressure = Nothing
    Dim mAlt As Length = Nothing

    ''' <summary>
    ''' Caudal de aire expresado en metros cúbicos por hora y temperatura ambiente de 18
    ''' grados
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' 50 % relative humidity at sea level.
        Init(New Flow, New Temperature, 50, New Length(0, LengthUnit.m))
    End Sub

    ''' <summary>
    ''' Constructora del objeto
    ''' </summary>
    ''' <param name="flow">Caudal</param>
    ''' <param name="dryTemperature">Temperatura seca (°C)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal flow As Double,
                   ByVal dryTemperature As Double,
                   ByVal relativeHumidity As Double)
        Me.New(flow, dryTemperature, relativeHumidity, 0)

    End Sub

    ''' <summary>
    ''' Constructora del objeto
    ''' </summary>
    ''' <param name="flow">Caudal</param>
    ''' <param name="dryTemperature">Temperatura seca (°C)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <param name="altitude">Altitud (m)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal flow As Double,
                   ByVal dryTemperature As Double,
                   ByVal relativeHumidity As Double,
                   ByVal altitude As Double)
        ' The numeric overloads take flow in m³/h, temperature in °C and altitude in m.
        Dim nFlow As New Flow(flow, FlowUnit.m3ph)
        Dim nDryTemperature As New Temperature(dryTemperature, TemperatureUnit.Celsius)
        Dim nAltitude As New Length(altitude, LengthUnit.m)
        Init(nFlow, nDryTemperature, relativeHumidity, nAltitude)
    End Sub

    ''' <summary>
    ''' Constructora del objeto
    ''' </summary>
    ''' <param name="flow">Caudal</param>
    ''' <param name="dryTemperature">Temperatura seca (°C)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <remarks>Tipo de caudal disponible 'm3/h'</remarks>
    Public Sub New(ByVal flow As Flow,
                   ByVal dryTemperature As Temperature,
                   ByVal relativeHumidity As Double)
        Me.New(flow, dryTemperature, relativeHumidity, New Length(0, LengthUnit.m))
    End Sub

    ''' <summary>
    ''' Constructora del objeto
    ''' </summary>
    ''' <param name="flow">Caudal</param>
    ''' <param name="dryTemperature">Temperatura seca (°C)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <param name="altitude">Altitud (m)</param>
    ''' <remarks>Tipo de caudal disponible 'm3/h'</remarks>
    Public Sub New(ByVal flow As Flow,
                   ByVal dryTemperature As Temperature,
                   ByVal relativeHumidity As Double,
                   ByVal altitude As Length)
        Init(flow, dryTemperature, relativeHumidity, altitude)
    End Sub

    ''' <summary>
    ''' Valor del caudal
    ''' </summary>
    ''' <value>Caudal en m3/h</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Flow() As Flow
        Get
            Return mFlow
        End Get
        Set(ByVal value As Flow)
            mFlow = value
        End Set
    End Property

    ''' <summary>
    ''' Obtiene el caudal en masa
    ''' </summary>
    ''' <value>Caudal en kg/h</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MassFlow() As Double
        Get
            ' m³/h divided by m³/kg gives kg/h. For example, 1000 m³/h at 0.840 m³/kg is about
            ' 1190 kg/h.
            Dim vFlow = Me.Flow.M3ph
            Dim vSpecificVolume = SpecificVolume()
            Return vFlow / vSpecificVolume
        End Get
    End Property

    ''' <summary>
    ''' Volumen específico
    ''' </summary>
    ''' <value> Valor en m3/kg</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SpecificVolume() As Double
        Get
            Return Psychrometric.SpecificVolume(mTs, mHr, mAlt)
        End Get
    End Property

    ''' <summary>
    ''' Densidad
    ''' </summary>
    ''' <value> Valor en kg/m3</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Density() As Double
        Get
            Return Psychrometric.Density(mTs, mHr, mAlt)
        End Get
    End Property

    ''' <summary>
    ''' Temperatura seca
    ''' </summary>
    ''' <value>Temperatura seca en Celsius grados</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DryBulbTemperature() As Temperature
        Get
            Return mTs
        End Get
        Set(ByVal value As Temperature)
            ' Setting this or RelativeHumidity recomputes nothing, because no derived value is
            ' cached.
            mTs = value
        End Set
    End Property

    ''' <summary>
    ''' Temperatura húmeda
    ''' </summary>
    ''' <value>Temperatura húmeda en Celsius grados</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property WetBulbTemperature() As Temperature
        Get
            Return Psychrometric.WetBulbTemperature(mTs, mHr, mAlt)
        End Get
    End Property

    ''' <summary>
    ''' Humedad relativa
    ''' </summary>
    ''' <value>Tanto por cien de humedad relativa</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RelativeHumidity() As Double
        Get
            Return mHr
        End Get
        Set(ByVal value As Double)
            If value < 0 OrElse value > 100 Then
                Throw (New Exception(Psychrometric.ErrorParametro))
            End If
            mHr = value
        End Set
    End Property

    ''' <summary>
    ''' Altitud
    ''' </summary>
    ''' <value>Altitud en metros</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Altitude() As Length
        Get
            Return mAlt
        End Get
        Set(ByVal value As Length)
            ' Altitude and total pressure are kept in step: setting either one recomputes the
            ' other.
            mAlt = value
            mPt = Psychrometric.TotalPressure(value)
        End Set
    End Property

    ''' <summary>
    ''' Presión total
    ''' </summary>
    ''' <value>Presión total en pascales</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property TotalPressure() As Pressure
        Get
            Return mPt
        End Get
        Set(ByVal value As Pressure)
            ' Altitude is derived back through the inverse barometric formula, so the pair matches
            ' up to rounding.
            mPt = value
            mAlt = Psychrometric.Altitude(value)
        End Set
    End Property

    ''' <summary>
    ''' Humedad absoluta
    ''' </summary>
    ''' <value>Valor en kg/kg</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property AbsoluteHumidity() As Double
        Get
            ' Uses the stored total pressure, while SpecificVolume, Density, Enthalpy and
            ' WetBulbTemperature recompute it from the altitude. The setters keep both sources in
            ' agreement.
            Return Psychrometric.AbsoluteHumidity(Psychrometric.PartialPressure(mTs, mHr), TotalPressure())
        End Get
    End Property

    ''' <summary>
    ''' Entalpía
    ''' </summary>
    ''' <value>Valor en kJ/kg de aire seco</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Enthalpy() As Double
        Get
            Return Psychrometric.Enthalpy(mTs, mHr, mAlt)
        End Get
    End Property

    ''' <summary>
    ''' Método que inicializa las propiedades del
    ''' objeto.
    ''' </summary>
    ''' <param name="flow">Caudal</param>
    ''' <param name="dryTemperature">Temperatura seca (°C)</param>
    ''' <param name="relativeHumidity">Humedad relativa (%)</param>
    ''' <param name="altitude">Altitud (m)</param>
    ''' <remarks></remarks>
    Private Sub Init(ByVal flow As Flow,
                     ByVal dryTemperature As Temperature,
                     ByVal relativeHumidity As Double,
                     ByVal altitude As Length)
        ' Relative humidity must be within 0 to 100 inclusive. Outside that range the constructor
        ' throws before any field is set.
        If relativeHumidity < 0 OrElse relativeHumidity > 100 Then
            Throw (New Exception(Psychrometric.ErrorParametro))
        End If
        mFlow = flow
        mTs = dryTemperature
        mHr = relativeHumidity
        mAlt = altitude
        ' Total pressure is derived here so that it always matches the given altitude.
        mPt = Psychrometric.TotalPressure(altitude)
    End Sub

End Class

End Namespace
