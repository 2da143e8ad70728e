' Holds one record made of an identifier, a description and eight whole-number values in the
' members F63 through F8000. Each property only reads or overwrites its own private field, so no
' member depends on another and nothing is checked or derived.
Namespace DTOs
Public Class LwaDTO
    Private _Id As String
    Private _Descripcion As String
    ''' <summary>
    ''' The Int32 fields start at 0 and the two strings at Nothing, so a value that was never set
    ''' reads the same as one set to 0.
    ''' </summary>
    Private _F63 As Int32
    Private _F125 As Int32
    Private _F250 As Int32
    Private _F500 As Int32
    Private _F1000 As Int32
    Private _F2000 As Int32
    Private _F4000 As Int32
    Private _F8000 As Int32

    Public Property Id() As String
        Get
            Return _Id
        End Get
        Set(ByVal value As String)
            _Id = value
        End Set
    End Property

    Public Property Descripcion() As String
        Get
            Return _Descripcion
        End Get
        Set(ByVal value As String)
            _Descripcion = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores any Int32 unchanged, negatives included, so any allowed range must be
    ''' enforced by the code that fills the record.
    ''' </summary>
    Public Property F63() As Int32
        Get
            Return _F63
        End Get
        Set(ByVal value As Int32)
            _F63 = value
        End Set
    End Property

    Public Property F125() As Int32
        Get
            Return _F125
        End Get
        Set(ByVal value As Int32)
            _F125 = value
        End Set
    End Property

    Public Property F250() As Int32
        Get
            Return _F250
        End Get
        Set(ByVal value As Int32)
            _F250 = value
        End Set
    End Property

    Public Property F500() As Int32
        Get
            Return _F500
        End Get
        Set(ByVal value As Int32)
            _F500 = value
        End Set
    End Property

    Public Property F1000() As Int32
        Get
            Return _F1000
        End Get
        Set(ByVal value As Int32)
            _F1000 = value
        End Set
    End Property

    Public Property F2000() As Int32
        Get
            Return _F2000
        End Get
        Set(ByVal value As Int32)
            _F2000 = value
        End Set
    End Property

    Public Property F4000() As Int32
        Get
            Return _F4000
        End Get
        Set(ByVal value As Int32)
            _F4000 = value
        End Set
    End Property

    Public Property F8000() As Int32
        Get
            Return _F8000
        End Get
        Set(ByVal value As Int32)
            _F8000 = value
        End Set
    End Property

End Class
End Namespace
