' Holds a flat record of public read-write auto-properties with no validation, computation or
' cross-field rules, so callers may set fields in any order and nothing keeps related values
' consistent.
Namespace Reguladores
Public Class objPIANO
    ''' <summary>
    ''' String properties start as Nothing until assigned, so callers reading MODELO, CODIGO, TEXTO
    ''' and the others must handle a missing value.
    ''' </summary>
    Public Property MODELO As String
    ''' <summary>
    ''' Integer and Double properties start at 0, so an unset value cannot be told apart from an
    ''' assigned zero.
    ''' </summary>
    Public Property NW As Integer
    Public Property AREA As Double
    Public Property VZU As Integer
    Public Property VZU_bis As Integer
    Public Property AP As Integer
    Public Property VK As Double
    Public Property VK_bis As Double
    ''' <summary>
    ''' VZUmin and VZUmax are independent of each other and of VZU; nothing here checks that VZUmin
    ''' does not exceed VZUmax or that VZU lies between them.
    ''' </summary>
    Public Property VZUmin As Integer
    Public Property VZUmax As Integer

    ''' <summary>
    ''' First of four parallel blocks of eight Integer properties (suffixes str, str_bis, ab,
    ''' ab_bis), each followed by its own LWA property, which is stored as given rather than
    ''' computed from its block.
    ''' </summary>
    Public Property F63str As Integer
    Public Property F125str As Integer
    Public Property F250str As Integer
    Public Property F500str As Integer
    Public Property F1000str As Integer
    Public Property F2000str As Integer
    Public Property F4000str As Integer
    Public Property F8000str As Integer

    Public Property LWAst As Integer

    Public Property F63str_bis As Integer
    Public Property F125str_bis As Integer
    Public Property F250str_bis As Integer
    Public Property F500str_bis As Integer
    Public Property F1000str_bis As Integer
    Public Property F2000str_bis As Integer
    Public Property F4000str_bis As Integer
    Public Property F8000str_bis As Integer

    Public Property LWAst_bis As Integer

    Public Property F63ab As Integer
    Public Property F125ab As Integer
    Public Property F250ab As Integer
    Public Property F500ab As Integer
    Public Property F1000ab As Integer
    Public Property F2000ab As Integer
    Public Property F4000ab As Integer
    Public Property F8000ab As Integer

    Public Property LWAab As Integer

    Public Property F63ab_bis As Integer
    Public Property F125ab_bis As Integer
    Public Property F250ab_bis As Integer
    Public Property F500ab_bis As Integer
    Public Property F1000ab_bis As Integer
    Public Property F2000ab_bis As Integer
    Public Property F4000ab_bis As Integer
    Public Property F8000ab_bis As Integer

    Public Property LWAab_bis As Integer
    Public Property LPst As Integer
    Public Property LPst_bis As Integer
    Public Property LPab As Integer
    Public Property LPab_bis As Integer

    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property PRECIO As Double
    Public Property PG As String
    Public Property DLLVERSION As String

    Public Property AIRE As String
    Public Property FDS As String

    Public Property MOTOR As String
    Public Property MOTORTEXTO As String

    ''' <summary>
    ''' The r-prefixed values are stored apart from VZU, VZUmin and VZUmax, and no code here copies
    ''' or compares them.
    ''' </summary>
    Public Property rVZUnom As Integer
    Public Property rVZUmin As Integer
    Public Property rVZUmax As Integer
    Public Property rTPmin As Integer
    Public Property rTPmax As Integer
End Class
End Namespace
