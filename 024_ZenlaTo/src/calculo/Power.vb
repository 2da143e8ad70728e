Namespace calculo

    ''' <summary>
    ''' Represents a power measurement.
    ''' </summary>
    Public Class Power

        Private mW As Double = 0.0

#Region "Constructors"

        ''' <summary>
        ''' Create a power value from a specified unit.
        ''' </summary>
        ''' <param name="powerValue">The power measured in the specified unit.</param>
        ''' <param name="unit">The unit in which the first parameter is defined.</param>
        Public Sub New(ByVal powerValue As Double, ByVal unit As PowerUnit)
            ' There is no parameterless constructor, so a unit must always be given. The value is
            ' kept only in watts and the input unit is not stored.
            MyBase.New()
            If (unit = PowerUnit.W) Then
                mW = powerValue
                Exit Sub
            End If
            mW = Convert(powerValue, unit, PowerUnit.W)
        End Sub
#End Region

#Region "Implementations"
        ''' <summary>
        ''' Get the power in watts.
        ''' </summary>
        ''' <value>The power in watts.</value>
        Public Property Watts() As Double
            Get
                Return mW
            End Get
            Set(ByVal valor As Double)
                mW = valor
            End Set
        End Property
        
        ''' <summary>
        ''' Get the power in kiloWatts.
        ''' </summary>
        ''' <value>The power in kiloWattttts.</value>
        Public Property KiloWatts() As Double
            Get
                ' Example: 1500 W reads as 1.5 kW, and writing 2 kW stores 2000 W.
                Return Convert(mW, PowerUnit.W, PowerUnit.kW)
            End Get
            Set(ByVal valor As Double)
                mW = Convert(valor, PowerUnit.kW, PowerUnit.W)
            End Set
        End Property
        ''' <summary>
        ''' Convert the power from one unit to another.
        ''' </summary>
        ''' <param name="powerValue">Value to be converted.</param>
        ''' <param name="actualUnit">Unit of value to be converted.</param>
        ''' <param name="desiredUnit">Unit you want to have.</param>
        ''' <returns>The converted value.</returns>
        Public Shared Function Convert(ByVal powerValue As Double, _
                                 ByVal actualUnit As PowerUnit, _
                                 ByVal desiredUnit As PowerUnit) As Double
            ' Converts through watts: kilowatts are first multiplied by 1000, then Wto scales to
            ' the target. An unknown unit on either side throws.
            Dim result As Double = 0
            Select Case (actualUnit)
                Case PowerUnit.W
                    result = Wto(powerValue, desiredUnit)
                Case PowerUnit.kW
                    result = kWto(powerValue, desiredUnit)
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return result
        End Function
#End Region

#Region "Methods"
        ''' <summary>
        ''' Create a copy of this instance of Power.
        ''' </summary>
        Public Function Clone() As Power
            ' The copy is built from watts and holds the same value.
            Return New Power(mW, PowerUnit.W)
        End Function

#End Region

#Region "Conversion Methods"

        Private Shared Function Wto(ByVal watts As Double, _
                                    ByVal desiredUnit As PowerUnit) As Double
            ' The result is returned by assigning to the function name. Every case either sets it
            ' or throws.
            Select Case desiredUnit
                Case PowerUnit.W
                    Wto = watts
                Case PowerUnit.kW
                    Wto = watts / 1000.0
                Case Else
                    Throw New Exception("No implementado.")
            End Select
        End Function

        Private Shared Function kWto(ByVal kW As Double, _
                                       ByVal desiredUnit As PowerUnit) As Double
            Return Wto(kW * 1000, desiredUnit)
        End Function

#End Region
    End Class
End Namespace
