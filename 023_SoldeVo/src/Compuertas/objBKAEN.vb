' Holds one record as plain settable properties, each backed by a private field, with no checks,
' conversions or derived values. A caller creates an instance with the empty constructor, sets the
' properties it has values for, and reads them back later. No member reads or changes any other,
' so the order of the sets does not matter. The member set matches objBKPEN name for name and type
' for type, so the same assignments fill either class.
Imports System.Data.SqlClient

Namespace Compuertas
    ''' <summary>
    ''' Each getter returns its backing field and each setter overwrites it. Any value of the
    ''' declared type is accepted, including negatives, zero, Nothing or empty text, and nothing is
    ''' checked until whatever reads the value uses it.
    ''' </summary>
    Public Class objBKAEN

        ''' <summary>
        ''' Until set, fields keep their type defaults: Integer, Double and Decimal fields start at
        ''' 0, and String fields start at Nothing. A reader therefore cannot tell an unset number
        ''' from a real 0.
        ''' </summary>
        Private _MODELO As String
        Private _B As Integer
        Private _H As Integer
        Private _L As Integer
        ''' <summary>
        ''' AREA and LIBRE are Double, so they keep fractions in binary floating point. For example,
        ''' 0.1 plus 0.2 gives 0.30000000000000004 rather than exactly 0.3, which matters if these
        ''' values are compared for equality.
        ''' </summary>
        Private _AREA As Double
        Private _LIBRE As Double
        Private _PESO As Integer
        Private _ASG As String
        ''' <summary>
        ''' VS is the only Decimal member. Unlike the Double fields, it holds base-10 fractions
        ''' exactly, so 0.1 plus 0.2 gives exactly 0.3.
        ''' </summary>
        Private _VS As Decimal
        Private _VZU As Integer
        Private _AP As Integer
        ''' <summary>
        ''' The str group and the ab group are independent Integers. None is summed from or derived
        ''' from another here, so each must be set on its own.
        ''' </summary>
        Private _LWAstr As Integer
        Private _F63str As Integer
        Private _F125str As Integer
        Private _F250str As Integer
        Private _F500str As Integer
        Private _F1000str As Integer
        Private _F2000str As Integer
        Private _F4000str As Integer
        Private _F8000str As Integer
        Private _LWAab As Integer
        Private _F63ab As Integer
        Private _F125ab As Integer
        Private _F250ab As Integer
        Private _F500ab As Integer
        Private _F1000ab As Integer
        Private _F2000ab As Integer
        Private _F4000ab As Integer
        Private _F8000ab As Integer
        ''' <summary>
        ''' The text members from CODIGO to MODULOCAMPO are free-form Strings, and this class
        ''' enforces no length limit or format on them.
        ''' </summary>
        Private _CODIGO As String
        Private _TEXTO As String
        Private _DLLVERSION As String
        Private _MATERIAL As String
        Private _BARNIZ As String
        Private _CLAPETA As String
        Private _TEMPERATURADISPARO As String
        Private _ACTUADORES As String
        Private _ACCESORIOS As String
        Private _MARCOADICIONAL As String
        Private _MODULOCAMPO As String

        ''' <summary>
        ''' The constructor leaves every field at its default, so an instance carries meaningful
        ''' data only after the caller has set the properties it needs.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Property MODELO() As String
            Get
                Return _MODELO
            End Get
            Set(ByVal value As String)
                _MODELO = value
            End Set
        End Property

        ''' <summary>
        ''' B, H and L hold whole numbers. Under Option Strict Off, a fractional value assigned here
        ''' is rounded to the nearest even integer, so 2.5 is stored as 2 and 3.5 as 4. A value
        ''' beyond the Integer range of about plus or minus 2.1 billion raises an OverflowException
        ''' instead.
        ''' </summary>
        Public Property B() As Integer
            Get
                Return _B
            End Get
            Set(ByVal value As Integer)
                _B = value
            End Set
        End Property

        Public Property H() As Integer
            Get
                Return _H
            End Get
            Set(ByVal value As Integer)
                _H = value
            End Set
        End Property

        Public Property L() As Integer
            Get
                Return _L
            End Get
            Set(ByVal value As Integer)
                _L = value
            End Set
        End Property

        ''' <summary>
        ''' AREA is stored on its own and is not computed from B, H or L. Changing a dimension
        ''' leaves AREA as it was unless the caller also sets it.
        ''' </summary>
        Public Property AREA() As Double
            Get
                Return _AREA
            End Get
            Set(ByVal value As Double)
                _AREA = value
            End Set
        End Property

        Public Property LIBRE() As Double
            Get
                Return _LIBRE
            End Get
            Set(ByVal value As Double)
                _LIBRE = value
            End Set
        End Property

        Public Property PESO() As Integer
            Get
                Return _PESO
            End Get
            Set(ByVal value As Integer)
                _PESO = value
            End Set
        End Property

        Public Property ASG() As String
            Get
                Return _ASG
            End Get
            Set(ByVal value As String)
                _ASG = value
            End Set
        End Property

        Public Property VS() As Decimal
            Get
                Return _VS
            End Get
            Set(ByVal value As Decimal)
                _VS = value
            End Set
        End Property

        Public Property VZU() As Integer
            Get
                Return _VZU
            End Get
            Set(ByVal value As Integer)
                _VZU = value
            End Set
        End Property

        Public Property AP() As Integer
            Get
                Return _AP
            End Get
            Set(ByVal value As Integer)
                _AP = value
            End Set
        End Property

        ''' <summary>
        ''' LWAstr is not computed from F63str through F8000str. Setting those values leaves LWAstr
        ''' unchanged, and the reverse also holds.
        ''' </summary>
        Public Property LWAstr() As Integer
            Get
                Return _LWAstr
            End Get
            Set(ByVal value As Integer)
                _LWAstr = value
            End Set
        End Property

        Public Property F63str() As Integer
            Get
                Return _F63str
            End Get
            Set(ByVal value As Integer)
                _F63str = value
            End Set
        End Property

        Public Property F125str() As Integer
            Get
                Return _F125str
            End Get
            Set(ByVal value As Integer)
                _F125str = value
            End Set
        End Property

        Public Property F250str() As Integer
            Get
                Return _F250str
            End Get
            Set(ByVal value As Integer)
                _F250str = value
            End Set
        End Property

        Public Property F500str() As Integer
            Get
                Return _F500str
            End Get
            Set(ByVal value As Integer)
                _F500str = value
            End Set
        End Property

        Public Property F1000str() As Integer
            Get
                Return _F1000str
            End Get
            Set(ByVal value As Integer)
                _F1000str = value
            End Set
        End Property

        Public Property F2000str() As Integer
            Get
                Return _F2000str
            End Get
            Set(ByVal value As Integer)
                _F2000str = value
            End Set
        End Property

        Public Property F4000str() As Integer
            Get
                Return _F4000str
            End Get
            Set(ByVal value As Integer)
                _F4000str = value
            End Set
        End Property

        Public Property F8000str() As Integer
            Get
                Return _F8000str
            End Get
            Set(ByVal value As Integer)
                _F8000str = value
            End Set
        End Property

        ''' <summary>
        ''' LWAab is likewise held apart from F63ab through F8000ab, and changing one never updates
        ''' the other.
        ''' </summary>
        Public Property LWAab() As Integer
            Get
                Return _LWAab
            End Get
            Set(ByVal value As Integer)
                _LWAab = value
            End Set
        End Property

        Public Property F63ab() As Integer
            Get
                Return _F63ab
            End Get
            Set(ByVal value As Integer)
                _F63ab = value
            End Set
        End Property

        Public Property F125ab() As Integer
            Get
                Return _F125ab
            End Get
            Set(ByVal value As Integer)
                _F125ab = value
            End Set
        End Property

        Public Property F250ab() As Integer
            Get
                Return _F250ab
            End Get
            Set(ByVal value As Integer)
                _F250ab = value
            End Set
        End Property

        Public Property F500ab() As Integer
            Get
                Return _F500ab
            End Get
            Set(ByVal value As Integer)
                _F500ab = value
            End Set
        End Property

        Public Property F1000ab() As Integer
            Get
                Return _F1000ab
            End Get
            Set(ByVal value As Integer)
                _F1000ab = value
            End Set
        End Property

        Public Property F2000ab() As Integer
            Get
                Return _F2000ab
            End Get
            Set(ByVal value As Integer)
                _F2000ab = value
            End Set
        End Property

        Public Property F4000ab() As Integer
            Get
                Return _F4000ab
            End Get
            Set(ByVal value As Integer)
                _F4000ab = value
            End Set
        End Property

        Public Property F8000ab() As Integer
            Get
                Return _F8000ab
            End Get
            Set(ByVal value As Integer)
                _F8000ab = value
            End Set
        End Property

        ''' <summary>
        ''' CODIGO returns Nothing if it was never set, so callers that concatenate, compare or trim
        ''' it must allow for that.
        ''' </summary>
        Public Property CODIGO() As String
            Get
                Return _CODIGO
            End Get
            Set(ByVal value As String)
                _CODIGO = value
            End Set
        End Property

        Public Property TEXTO() As String
            Get
                Return _TEXTO
            End Get
            Set(ByVal value As String)
                _TEXTO = value
            End Set
        End Property

        ''' <summary>
        ''' DLLVERSION holds whatever text the caller assigns; the class never fills it in by
        ''' itself.
        ''' </summary>
        Public Property DLLVERSION() As String
            Get
                Return _DLLVERSION
            End Get
            Set(ByVal value As String)
                _DLLVERSION = value
            End Set
        End Property

        Public Property MATERIAL() As String
            Get
                Return _MATERIAL
            End Get
            Set(ByVal value As String)
                _MATERIAL = value
            End Set
        End Property

        Public Property BARNIZ() As String
            Get
                Return _BARNIZ
            End Get
            Set(ByVal value As String)
                _BARNIZ = value
            End Set
        End Property

        Public Property CLAPETA() As String
            Get
                Return _CLAPETA
            End Get
            Set(ByVal value As String)
                _CLAPETA = value
            End Set
        End Property

        Public Property TEMPERATURADISPARO() As String
            Get
                Return _TEMPERATURADISPARO
            End Get
            Set(ByVal value As String)
                _TEMPERATURADISPARO = value
            End Set
        End Property

        Public Property ACTUADORES() As String
            Get
                Return _ACTUADORES
            End Get
            Set(ByVal value As String)
                _ACTUADORES = value
            End Set
        End Property

        Public Property ACCESORIOS() As String
            Get
                Return _ACCESORIOS
            End Get
            Set(ByVal value As String)
                _ACCESORIOS = value
            End Set
        End Property

        Public Property MARCOADICIONAL() As String
            Get
                Return _MARCOADICIONAL
            End Get
            Set(ByVal value As String)
                _MARCOADICIONAL = value
            End Set
        End Property

        Public Property MODULOCAMPO() As String
            Get
                Return _MODULOCAMPO
            End Get
            Set(ByVal value As String)
                _MODULOCAMPO = value
            End Set
        End Property

    End Class

End Namespace
