Namespace calculo

    ''' <summary>
    ''' Represents a pressure measurement.
    ''' </summary>
    Public Class Pressure

        ''' <summary>
        ''' The pressure is always held in pascals. Every other unit is computed on read and
        ''' converted on write.
        ''' </summary>
        Private mPa As Double = 0.0

        ''' <summary>
        ''' Records the unit of the last constructor call or setter. It does not affect the stored
        ''' value.
        ''' </summary>
        Private m_PressureUnit As PressureUnit = PressureUnit.Pa

#Region "Constructors"

        ''' <summary>
        ''' Create a pressure.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Create a pressure from a specified unit.
        ''' </summary>
        ''' <param name="pressureValue">The pressure measured in the specified unit.</param>
        ''' <param name="pressureUnit__1">The unit in which the first parameter is defined.</param>
        Public Sub New(ByVal pressureValue As Double, ByVal pressureUnit__1 As PressureUnit)
            MyBase.New()
            If (pressureUnit__1 = PressureUnit.Pa) Then
                mPa = pressureValue
            Else
                ' Convert throws for an unknown unit, so no object is built in that case.
                mPa = Convert(pressureValue, pressureUnit__1, PressureUnit.Pa)
            End If
            m_PressureUnit = pressureUnit__1
        End Sub
#End Region

#Region "Implementations"

        ''' <summary>
        ''' Get or Set the Pressure in Pa.
        ''' </summary>
        ''' <value>Value in Pa</value>
        Public Property Pa() As Double
            Get
                Return mPa
            End Get
            Set(ByVal valor As Double)
                mPa = valor
                m_PressureUnit = PressureUnit.Pa
            End Set
        End Property
        ''' <summary>
        ''' Get or Set the Pressure in kPa.
        ''' </summary>
        ''' <value>Value in kPa</value>
        Public Property kPa() As Double
            Get
                Return Convert(mPa, PressureUnit.Pa, PressureUnit.kPa)
            End Get
            Set(ByVal valor As Double)
                mPa = Convert(valor, PressureUnit.kPa, PressureUnit.Pa)
                m_PressureUnit = PressureUnit.kPa
            End Set
        End Property
        ''' <summary>
        ''' Get or Set the Pressure in mmH2O.
        ''' </summary>
        ''' <value>Value in mmH2O</value>
        Public Property mmH2O() As Double
            Get
                Return Convert(mPa, PressureUnit.Pa, PressureUnit.mmH2O)
            End Get
            Set(ByVal valor As Double)
                mPa = Convert(valor, PressureUnit.mmH2O, PressureUnit.Pa)
                m_PressureUnit = PressureUnit.mmH2O
            End Set
        End Property
        
        ''' <summary>
        ''' Get or Set the Pressure in mH2O.
        ''' </summary>
        ''' <value>Value in mH2O</value>
        Public Property mH2O() As Double
            Get
                Return Convert(mPa, PressureUnit.Pa, PressureUnit.mH2O)
            End Get
            Set(ByVal valor As Double)
                mPa = Convert(valor, PressureUnit.mH2O, PressureUnit.Pa)
                m_PressureUnit = PressureUnit.mH2O
            End Set
        End Property
        ''' <summary>
        ''' Get or Set the Pressure in Atm.
        ''' </summary>
        ''' <value>Value in Atm</value>
        Public Property Atm() As Double
            Get
                Return Convert(mPa, PressureUnit.Pa, PressureUnit.Atm)
            End Get
            Set(ByVal valor As Double)
                mPa = Convert(valor, PressureUnit.Atm, PressureUnit.Pa)
                m_PressureUnit = PressureUnit.Atm
            End Set
        End Property
        ''' <summary>
        ''' Get or Set the Pressure in bar.
        ''' </summary>
        ''' <value>Value in bar</value>
        Public Property bar() As Double
            Get
                Return Convert(mPa, PressureUnit.Pa, PressureUnit.bar)
            End Get
            Set(ByVal valor As Double)
                mPa = Convert(valor, PressureUnit.bar, PressureUnit.Pa)
                m_PressureUnit = PressureUnit.bar
            End Set
        End Property
        ''' <summary>
        ''' Get or Set the Pressure in kg/cm2.
        ''' </summary>
        ''' <value>Value in kg/cm2</value>
        Public Property Kgpcm2() As Double
            Get
                Return Convert(mPa, PressureUnit.Pa, PressureUnit.kgpcm2)
            End Get
            Set(ByVal valor As Double)
                mPa = Convert(valor, PressureUnit.kgpcm2, PressureUnit.Pa)
                m_PressureUnit = PressureUnit.kgpcm2
            End Set
        End Property
       
        ''' <summary>
        ''' Get the unit in which the pressure was constructed.
        ''' </summary>
        ''' <value>The unit in which the pressure was constructed.</value>
        Public ReadOnly Property PressureUnit() As PressureUnit
            Get
                Return m_PressureUnit
            End Get
        End Property
        ''' <summary>
        ''' Convert the pressure from one unit to another.
        ''' </summary>
        ''' <param name="pressureValue">Vaüe to be converted.</param>
        ''' <param name="actualUnit">Unit of value to be converted.</param>
        ''' <param name="desiredUnit">Unit you want to have.</param>
        Public Shared Function Convert(ByVal pressureValue As Double, ByVal actualUnit As PressureUnit, ByVal desiredUnit As PressureUnit) As Double
            ' Converts through pascals: the helper for the source unit multiplies to Pa, then PaTo
            ' divides to the target. An unknown unit on either side throws.
            Dim result As Double = 0
            Select Case (actualUnit)
                Case PressureUnit.Atm
                    result = AtmTo(pressureValue, desiredUnit)
                Case PressureUnit.bar
                    result = barTo(pressureValue, desiredUnit)
                Case PressureUnit.kgpcm2
                    result = kgpcm2To(pressureValue, desiredUnit)
                Case PressureUnit.mH2O
                    result = mH2OTo(pressureValue, desiredUnit)
                Case PressureUnit.mmH2O
                    result = mmH2OTo(pressureValue, desiredUnit)
                Case PressureUnit.Pa
                    result = PaTo(pressureValue, desiredUnit)
                Case PressureUnit.kPa
                    result = kPaTo(pressureValue, desiredUnit)
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return result
        End Function

#End Region

#Region "Methods"

        ''' <summary>
        ''' Create a copy of this instance of Pressure.
        ''' </summary>
        Public Function Clone() As Pressure
            ' The copy has the same pressure but reports Pa as its unit, whatever unit this
            ' instance reports.
            Return New Pressure(mPa, PressureUnit.Pa)
        End Function

#End Region

#Region "Conversion Methods"
        ''' <summary>
        ''' Each factor here is the reciprocal of the multiplier that the matching helper uses
        ''' toward Pa. Writing and then reading the same unit therefore returns the input, up to
        ''' rounding.
        ''' </summary>
        Private Shared Function PaTo(ByVal pa As Double, ByVal unit As PressureUnit) As Double
            Dim factor As Double = 0.0
            Select Case unit
                Case PressureUnit.Atm
                    ' Example: 2 bar is 200000 Pa, which reads as about 1.974 Atm, 2.039 kg/cm2 or
                    ' 200 kPa.
                    factor = 1 / 101325
                Case PressureUnit.bar
                    factor = 1 / 100000
                Case PressureUnit.kgpcm2
                    ' 98066.5 Pa is one kilogram-force, at standard gravity of 9.80665 m/s2,
                    ' acting on one square centimetre.
                    factor = 1 / 98066.5
                Case PressureUnit.mH2O
                    factor = 1 / 10000
                Case PressureUnit.mmH2O
                    factor = 1 / 10
                Case PressureUnit.Pa
                    factor = 1
                Case PressureUnit.kPa
                    factor = 1 / 1000
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return pa * factor
        End Function
        Private Shared Function kPaTo(ByVal kPa As Double, ByVal unit As PressureUnit) As Double
            ' Example: 1.5 kPa becomes 1500 Pa before it is scaled to the target unit.
            Return PaTo(kPa * 1000, unit)
        End Function
        Private Shared Function mmH2OTo(ByVal mmH2O As Double, ByVal unit As PressureUnit) As Double
            Return PaTo(mmH2O * 10, unit)
        End Function
        Private Shared Function mH2OTo(ByVal mH2O As Double, ByVal unit As PressureUnit) As Double
            Return PaTo(mH2O * 10000, unit)
        End Function
        Private Shared Function AtmTo(ByVal atm As Double, ByVal unit As PressureUnit) As Double
            ' One standard atmosphere is 101325 Pa, so 0.5 Atm becomes 50662.5 Pa.
            Return PaTo(atm * 101325, unit)
        End Function
        Private Shared Function barTo(ByVal bar As Double, ByVal unit As PressureUnit) As Double
            ' One bar is 100000 Pa, so 0.25 bar becomes 25000 Pa.
            Return PaTo(bar * 100000, unit)
        End Function
        Private Shared Function kgpcm2To(ByVal kgpcm2 As Double, ByVal unit As PressureUnit) As Double
            Return PaTo(kgpcm2 * 98066.5, unit)
        End Function

#End Region
    End Class
End Namespace
