' Holds an identifier, a description and eight integer values named F63 through F8000, with no
' logic of its own.
Imports System.Xml.Serialization
Namespace PL
    Public Class LwaDTO
        ''' <summary>
        '''  Identificador
        ''' </summary>
        Property Id As String
        ''' <summary>
        ''' Descripcion del clculo
        ''' </summary>
        Property [Descripcion] As String
        ''' <summary>
        ''' None of the eight integers is range-checked, and each stays zero when it is not set.
        ''' </summary>
        Property F63 As Integer
        Property F125 As Integer
        Property F250 As Integer
        Property F500 As Integer
        Property F1000 As Integer
        Property F2000 As Integer
        Property F4000 As Integer
        Property F8000 As Integer
    End Class
End Namespace
