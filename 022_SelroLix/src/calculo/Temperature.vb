Namespace calculo
    ''' <summary>
    ''' Holds the temperature only in Celsius. Unlike Flow and Pressure, it keeps no record of the
    ''' input unit.
    ''' </summary>
    Public Class Temperature

        Private mC As Double = 0.0

#Region "Constructors"

        ''' <summary>
        ''' Create a temperature quantity.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub	'New

        ''' <summary>
        ''' Create a temperature quantity from a specified unit.
        ''' </summary>
        ''' <param name="tempValue">The temperature measured in the specified unit.</param>
        ''' <param name="unit">The unit in which the first parameter is defined.</param>
        Public Sub New(ByVal tempValue As Double, ByVal unit As TemperatureUnit)
            MyBase.New()
            If (unit = TemperatureUnit.Celsius) Then
                mC = tempValue
                Exit Sub
            End If
            ' Convert throws for an unknown unit, so no object is built in that case.
            mC = Convert(tempValue, unit, TemperatureUnit.Celsius)
        End Sub	'New
#End Region

#Region "Implementations"

        ''' <summary>
        ''' Get the temperature measured in Celsius.
        ''' </summary>
        ''' <value>The value measured in Celsius.</value>
        Public Property Celsius() As Double
            Get
                Return mC
            End Get
            Set(ByVal valor As Double)
                mC = valor
            End Set
        End Property

        ''' <summary>
        ''' Get the temperature measured in Fahrenheit.
        ''' </summary>
        ''' <value>The value measured in Fahrenheit.</value>
        Public Property Fahrenheit() As Double
            Get
                ' Example: a stored 20 °C reads as 68 °F and 293.15 K.
                Return Convert(mC, TemperatureUnit.Celsius, TemperatureUnit.Fahrenheit)
            End Get
            Set(ByVal valor As Double)
                mC = Convert(valor, TemperatureUnit.Fahrenheit, TemperatureUnit.Celsius)
            End Set
        End Property

        ''' <summary>
        ''' Get the temperature measured in Kelvins.
        ''' </summary>
        ''' <value>The value measured in Kelvins.</value>
        Public Property Kelvins() As Double
            Get
                Return Convert(mC, TemperatureUnit.Celsius, TemperatureUnit.Kelvins)
            End Get
            Set(ByVal valor As Double)
                mC = Convert(valor, TemperatureUnit.Kelvins, TemperatureUnit.Celsius)
            End Set
        End Property
        ''' <summary>
        ''' Convert the temperature from one unit to another.
        ''' </summary>
        ''' <param name="tempValue">Vaüe to be converted.</param>
        ''' <param name="actualUnit">Unit of value to be converted.</param>
        ''' <param name="desiredUnit">Unit you want to have.</param>
        Public Shared Function Convert(ByVal tempValue As Double, _
                                       ByVal actualUnit As TemperatureUnit, _
                                       ByVal desiredUnit As TemperatureUnit) As Double
            ' Converts through Celsius: Fto or Kto first turns the source into °C, then Cto
            ' produces the target. An unknown unit on either side throws.
            Dim result As Double = 0
            Select Case (actualUnit)
                Case TemperatureUnit.Celsius
                    result = Cto(tempValue, desiredUnit)
                    Exit Select
                Case TemperatureUnit.Fahrenheit
                    result = Fto(tempValue, desiredUnit)
                    Exit Select
                Case TemperatureUnit.Kelvins
                    result = Kto(tempValue, desiredUnit)
                    Exit Select
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return result
        End Function

#End Region

#Region "Methods"
        ''' <summary>
        ''' Create a copy of current instance of the Temperature.
        ''' </summary>
        Public Function Clone() As Temperature
            ' The copy holds the same Celsius value, so reads in every unit match this instance.
            Return New Temperature(mC, TemperatureUnit.Celsius)
        End Function

#End Region

#Region "Conversion Methods"
        Private Shared Function Cto(ByVal celsius As Double, ByVal desiredUnit As TemperatureUnit) As Double
            ' Starts from the Celsius input, so the Celsius case returns it unchanged.
            Dim RESULT As Double = celsius
            Select Case desiredUnit
                Case TemperatureUnit.Celsius
                    Exit Select
                Case TemperatureUnit.Fahrenheit
                    ' Example: 20 °C times 1.8 is 36, plus 32 gives 68 °F.
                    RESULT = 1.8 * RESULT + 32
                Case TemperatureUnit.Kelvins
                    RESULT = RESULT + 273.15
                    Exit Select
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return RESULT
        End Function
        Private Shared Function Kto(ByVal kelvins As Double, ByVal desiredUnit As TemperatureUnit) As Double
            ' Kelvin differs from Celsius only by an offset, with no scaling, so 300 K becomes
            ' 26.85 °C.
            Return Cto(kelvins - 273.15, desiredUnit)
        End Function
        Private Shared Function Fto(ByVal fahrenheit As Double, ByVal desiredUnit As TemperatureUnit) As Double
            ' In VB, / always divides as floating point, so 5/9 is not truncated to zero. Example:
            ' 68 °F minus 32 is 36, times 5/9 gives 20 °C.
            Return Cto((fahrenheit - 32) * (5 / 9), desiredUnit)
        End Function
#End Region
    End Class
End Namespace
