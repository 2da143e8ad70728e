Namespace calculo

    ''' <summary>
    ''' Represents a length measurement.
    ''' </summary>
    Public Class Length

        ' Miembros
        Private mMM As Double = 0.0

#Region "Constructors"

        ''' <summary>
        ''' Create a length.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Create a length from a specified unit.
        ''' </summary>
        ''' <param name="lengthValue">The length measured in the specified unit.</param>
        ''' <param name="lengthUnit__1">The unit in which the first parameter is defined.</param>
        Public Sub New(ByVal lengthValue As Double, ByVal lengthUnit__1 As LengthUnit)
            ' The length is stored only in millimetres. Unlike Flow, the input unit is not
            ' remembered, so reading back in another unit always works.
            MyBase.New()
            If (lengthUnit__1 = LengthUnit.mm) Then
                mMM = lengthValue
                Exit Sub
            End If
            mMM = Convert(lengthValue, lengthUnit__1, LengthUnit.mm)
        End Sub
#End Region

#Region "Implementations"
        ''' <summary>
        ''' Get the length measured in millimeters.
        ''' </summary>
        ''' <value>The value measured in milimeters.</value>
        Public Property mm() As Double
            Get
                Return mMM
            End Get
            Set(ByVal valor As Double)
                mMM = valor
            End Set
        End Property
        ''' <summary>
        ''' Get the length measured in centrimeters.
        ''' </summary>
        ''' <value>The valuel measured in centimeters.</value>
        Public Property cm() As Double
            Get
                ' Example: a stored 2500 mm reads as 250 cm and 2.5 m.
                Return Convert(mMM, LengthUnit.mm, LengthUnit.cm)
            End Get
            Set(ByVal valor As Double)
                mMM = Convert(valor, LengthUnit.cm, LengthUnit.mm)
            End Set
        End Property
        ''' Get the length measured in meters.
        ''' </summary>
        ''' <value>The valuel measured in meters.</value>
        Public Property m() As Double
            Get
                Return Convert(mMM, LengthUnit.mm, LengthUnit.m)
            End Get
            Set(ByVal valor As Double)
                mMM = Convert(valor, LengthUnit.m, LengthUnit.mm)
            End Set
        End Property

        ''' <summary>
        ''' Convert the length from one unit to another.
        ''' </summary>
        ''' <param name="lengthValue">Vaüe to be converted.</param>
        ''' <param name="actualUnit">Unit of value to be converted.</param>
        ''' <param name="desiredUnit">Unit you want to have.</param>
        Public Shared Function Convert(ByVal lengthValue As Double, ByVal actualUnit As LengthUnit, ByVal desiredUnit As LengthUnit) As Double
            ' Converts through millimetres: the source is scaled to mm first, then to the target.
            ' An unknown unit on either side throws.
            Dim result As Double = 0
            Select Case (actualUnit)
                Case LengthUnit.cm
                    result = CmTo(lengthValue, desiredUnit)
                Case LengthUnit.m
                    result = MTo(lengthValue, desiredUnit)
                Case LengthUnit.mm
                    result = MmTo(lengthValue, desiredUnit)
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return result
        End Function
#End Region

#Region "Methods"
        ''' <summary>
        ''' Create a copy of this instance of Length.
        ''' </summary>
        Public Function Clone() As Length
            ' The copy carries the same millimetre value, so reads in any unit match this
            ' instance.
            Return New Length(mMM, LengthUnit.mm)
        End Function


#End Region

#Region "Conversion Methods"
        Private Shared Function MmTo(ByVal mm As Double, ByVal unit As LengthUnit) As Double
            Dim factor As Double = 0.0
            Select Case unit
                Case LengthUnit.cm
                    ' These factors are the reciprocals of those in CmTo and MTo, so writing and
                    ' reading the same unit returns the input, up to rounding.
                    factor = 1 / 10
                Case LengthUnit.m
                    factor = 1 / 1000
                Case LengthUnit.mm
                    factor = 1
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return mm * factor
        End Function

        Private Shared Function CmTo(ByVal cm As Double, ByVal unit As LengthUnit) As Double
            ' 1 cm is 10 mm, so 25 cm becomes 250 mm before scaling to the target.
            Return MmTo(cm * 10, unit)
        End Function

        Private Shared Function MTo(ByVal m As Double, ByVal unit As LengthUnit) As Double
            ' 1 m is 1000 mm, so 2.5 m becomes 2500 mm before scaling to the target.
            Return MmTo(m * 1000, unit)
        End Function

#End Region
    End Class

End Namespace
