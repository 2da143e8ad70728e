' Holds one record as a flat set of public auto-implemented properties with no logic, validation
' or constructor, so callers fill and read fields directly in any order. Numeric fields start at
' zero and text fields at Nothing, so an unset value can't be told apart from a stored zero or an
' absent text.
Namespace DTOs
Public Class RSDto
    Property TIPO As String
    Property MODELO As String
    Property DIAMETRO As Integer
    Property LONGITUD As Integer
    Property PARED As Integer
    Property TAMCELDA As Integer
    Property APT As Integer
    Property LWA As Integer
    ''' <summary>
    ''' VC and VS, like PRECIO further down, are Double; every other numeric field is Integer and
    ''' keeps no fractional part.
    ''' </summary>
    Property VC As Double
    Property VS As Double
    Property VZU As Integer
    Property DBA As Integer
    Property ORIGEN As String
    Property PESO As Integer
    ''' <summary>
    ''' From here the numeric fields come in sets of eight sharing the numbers 63 to 8000 with a
    ''' common suffix; the plain and POa sets end there, while the others are followed by their own
    ''' DB-style totals.
    ''' </summary>
    Property F63 As Integer
    Property F125 As Integer
    Property F250 As Integer
    Property F500 As Integer
    Property F1000 As Integer
    Property F2000 As Integer
    Property F4000 As Integer
    Property F8000 As Integer
    Property F63RI As Integer
    Property F125RI As Integer
    Property F250RI As Integer
    Property F500RI As Integer
    Property F1000RI As Integer
    Property F2000RI As Integer
    Property F4000RI As Integer
    Property F8000RI As Integer
    Property DbRI As Integer
    Property DbaRI As Integer
    ''' <summary>
    ''' PoRI is a third trailing total that only the RI set carries.
    ''' </summary>
    Property PoRI As Integer
    Property F63str As Integer
    Property F125str As Integer
    Property F250str As Integer
    Property F500str As Integer
    Property F1000str As Integer
    Property F2000str As Integer
    Property F4000str As Integer
    Property F8000str As Integer
    Property DBstr As Integer
    Property DBAstr As Integer
    Property F63RC1 As Integer
    Property F125RC1 As Integer
    Property F250RC1 As Integer
    Property F500RC1 As Integer
    Property F1000RC1 As Integer
    Property F2000RC1 As Integer
    Property F4000RC1 As Integer
    Property F8000RC1 As Integer
    Property DBrc1 As Integer
    Property DBArc1 As Integer
    Property F63PO As Integer
    Property F125PO As Integer
    Property F250PO As Integer
    Property F500PO As Integer
    Property F1000PO As Integer
    Property F2000PO As Integer
    Property F4000PO As Integer
    Property F8000PO As Integer
    Property DBpo As Integer
    Property DBApo As Integer
    Property F63POa As Integer
    Property F125POa As Integer
    Property F250POa As Integer
    Property F500POa As Integer
    Property F1000POa As Integer
    Property F2000POa As Integer
    Property F4000POa As Integer
    Property F8000POa As Integer
    ''' <summary>
    ''' The closing descriptive fields are all String except PRECIO, which is a Double.
    ''' </summary>
    Property MATERIAL As String
    Property BARNIZ As String
    Property CONEXION As String
    Property CONTRABRIDA As String
    Property BRIDA As String
    Property CODIGO As String
    Property TEXTO As String
    Property DC_TEXTO As String
    Property DLLVERSION As String
    Property PRECIO As Double
    Property PG As String
End Class
End Namespace
