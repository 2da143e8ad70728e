Namespace calculo

    ''' <summary>
    ''' Represents a flow measurement.
    ''' </summary>
    Public Class Flow

        ''' <summary>
        ''' The flow is always held in m3/h. Every other unit is computed on read and converted on
        ''' write.
        ''' </summary>
        Private mM3ph As Double = 0.0

        ''' <summary>
        ''' Records the unit of the last constructor call or setter, not the unit of the stored
        ''' value.
        ''' </summary>
        Private m_FlowUnit As FlowUnit = FlowUnit.m3ph

#Region "Constructors"

        ''' <summary>
        ''' Create a flow measurement.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Create a flow measurement from a specified unit.
        ''' </summary>
        ''' <param name="flowValue">The flow measured in the specified unit.</param>
        ''' <param name="flowUnit__1">The unit in which the first parameter is defined.</param>
        Public Sub New(ByVal flowValue As Double, ByVal flowUnit__1 As FlowUnit)
            MyBase.New()
            If (flowUnit__1 = FlowUnit.m3ph) Then
                mM3ph = flowValue
            Else
                ' Convert throws for an unknown unit, so no object is built in that case.
                mM3ph = Convert(flowValue, flowUnit__1, FlowUnit.m3ph)
            End If
            m_FlowUnit = flowUnit__1
        End Sub
#End Region

#Region "Implementations"

        ''' <summary>
        ''' Get or Set the flow in m3/h.
        ''' </summary>
        ''' <value>Value in m3/h</value>
        Public Property M3ph() As Double
            Get
                Return mM3ph
            End Get
            Set(ByVal valor As Double)
                mM3ph = valor
                m_FlowUnit = FlowUnit.m3ph
            End Set
        End Property
        ''' <summary>
        ''' Get or Set the flow in l/s.
        ''' </summary>
        ''' <value>Value in l/s</value>
        Public Property Lps() As Double
            Get
                Return Convert(mM3ph, FlowUnit.m3ph, FlowUnit.lps)
            End Get
            Set(ByVal valor As Double)
                mM3ph = Convert(valor, FlowUnit.lps, FlowUnit.m3ph)
                m_FlowUnit = FlowUnit.lps
            End Set
        End Property
        ''' <summary>
        ''' Get or Set the flow in l/h.
        ''' </summary>
        ''' <value>Value in l/h</value>
        Public Property Lph() As Double
            Get
                Return Convert(mM3ph, FlowUnit.m3ph, FlowUnit.lph)
            End Get
            Set(ByVal valor As Double)
                mM3ph = Convert(valor, FlowUnit.lph, FlowUnit.m3ph)
                m_FlowUnit = FlowUnit.lph
            End Set
        End Property
        ''' <summary>
        ''' Get the unit in which the flow was constructed.
        ''' </summary>
        ''' <value>The unit in which the flow was constructud.</value>
        Public ReadOnly Property FlowUnit() As FlowUnit
            Get
                Return m_FlowUnit
            End Get
        End Property
        ''' <summary>
        ''' Convert the flow from one unit to another.
        ''' </summary>
        ''' <param name="flowValue">Vaüe to be converted.</param>
        ''' <param name="actualUnit">Unit of value to be converted.</param>
        ''' <param name="desiredUnit">Unit you want to have.</param>
        Public Shared Function Convert(ByVal flowValue As Double, ByVal actualUnit As FlowUnit, ByVal desiredUnit As FlowUnit) As Double
            ' Conversion always passes through m3/h: the source is first scaled to m3/h, then to
            ' the target. An unknown unit on either side throws.
            Dim result As Double = 0
            Select Case (actualUnit)
                Case FlowUnit.lph
                    result = LphTo(flowValue, desiredUnit)
                Case FlowUnit.lps
                    result = LpsTo(flowValue, desiredUnit)
                Case FlowUnit.m3ph
                    result = M3phTo(flowValue, desiredUnit)
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return result
        End Function

#End Region

#Region "Methods"
        ''' <summary>
        ''' Create a copy of this instance of Flow.
        ''' </summary>
        Public Function Clone() As Flow
            ' The copy has the same flow but reports m3ph as its unit, whatever unit this instance
            ' reports.
            Return New Flow(mM3ph, FlowUnit.m3ph)
        End Function

#End Region

#Region "Conversion Methods"
        Private Shared Function M3phTo(ByVal m3ph As Double, ByVal unit As FlowUnit) As Double
            Dim factor As Double = 0.0
            Select Case unit
                Case FlowUnit.lph
                    factor = 1000
                Case FlowUnit.lps
                    ' 1 m3/h is 1000 l in 3600 s, so 36 m3/h gives 10 l/s.
                    factor = 1 / 3.6
                Case FlowUnit.m3ph
                    factor = 1
                Case Else
                    Throw New Exception("No implementado.")
            End Select
            Return m3ph * factor
        End Function
        Private Shared Function LphTo(ByVal lph As Double, ByVal unit As FlowUnit) As Double
            ' Example: 3600 l/h becomes 3.6 m3/h, which then reads as 1 l/s.
            Return M3phTo(lph / 1000, unit)
        End Function

        Private Shared Function LpsTo(ByVal lps As Double, ByVal unit As FlowUnit) As Double
            ' Inverse of the l/s factor above: 10 l/s times 3.6 gives 36 m3/h.
            Return M3phTo(lps * 3.6, unit)
        End Function
#End Region
    End Class
End Namespace
