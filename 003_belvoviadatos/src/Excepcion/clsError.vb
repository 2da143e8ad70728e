Namespace Excepcion
''' <summary>
''' Carries the context of a data-layer failure. Message stays the base default because no
''' constructor passes text; the cause is read from Excepcion.
''' </summary>
Public Class clsError
    Inherits System.Exception

    ''' <summary>
    ''' Starts at zero and changes only through the numero property, so a zero number means none was
    ''' set.
    ''' </summary>
    Private elNumero As Long = 0
    ''' <summary>
    ''' These public fields hold the values behind Clase, Descripcion, Excepcion and MsgAnexo, so
    ''' writing a field or its property changes the same value; the string fields start empty rather
    ''' than Nothing.
    ''' </summary>
    Public laClase As String = ""
    Public laDescripcion As String = ""
    ''' <summary>
    ''' Unlike the string fields, this starts as Nothing, so anyone reading Excepcion must allow for
    ''' a missing cause.
    ''' </summary>
    Public laExcepcion As System.Exception
    Public elMsgAnexo As String = ""
    Private elSwtieneError As Boolean

    Public Property numero() As Long
        Get
            Return elNumero
        End Get
        Set(ByVal Valor As Long)
            elNumero = Valor
        End Set
    End Property

    Public Property Clase() As String
        Get
            Return laClase
        End Get
        Set(ByVal Valor As String)
            laClase = Valor
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return laDescripcion
        End Get
        Set(ByVal Valor As String)
            laDescripcion = Valor
        End Set
    End Property

    ''' <summary>
    ''' Plain get and set over laExcepcion with no checks; assigning Nothing is accepted.
    ''' </summary>
    Public Property Excepcion() As System.Exception
        Get
            Return laExcepcion
        End Get
        Set(ByVal Valor As System.Exception)
            laExcepcion = Valor
        End Set
    End Property

    Public Property MsgAnexo() As String
        Get
            Return elMsgAnexo
        End Get
        Set(ByVal Valor As String)
            elMsgAnexo = Valor
        End Set
    End Property
End Class
End Namespace
