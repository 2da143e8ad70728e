' Holds one flat record of named values for output with no logic of its own, since every member is
' an auto-implemented read/write property that only stores what callers assign.
Namespace DTOs
''' <summary>
''' Objeto para salida datos a BOM
''' </summary>
Public Class MWSKDto

    ''' <summary>
    ''' String members such as TIPO, MODELO and CODIGO start as Nothing until they are assigned, so
    ''' code reading them should expect Nothing.
    ''' </summary>
    Public Property TIPO As String
    Public Property MODELO As String
    ''' <summary>
    ''' Integer members default to 0, so an unset value cannot be told apart from a real zero. A
    ''' fractional source value must be converted first, and CInt rounds halves to even: CInt(2.5)
    ''' gives 2 and CInt(3.5) gives 4.
    ''' </summary>
    Public Property TAMCELDA As Integer
    Public Property BASE As Integer
    Public Property NUMCELDAS As Integer
    Public Property ESPACIO As Integer
    Public Property ALTURA As Integer
    Public Property LONGITUD As Integer
    Public Property AERO As String
    Public Property APT As Integer
    Public Property LWA As Integer
    ''' <summary>
    ''' VC, VS and PRECIO further down are the only Double members, so they alone keep fractional
    ''' values.
    ''' </summary>
    Public Property VC As Double
    Public Property VS As Double
    ''' <summary>
    ''' F63 through F8000 form a group of eight whose numbers roughly double at each step, and the
    ''' same eight numbers repeat below with the suffixes RI, str, RC1, PO and POa.
    ''' </summary>
    Public Property F63 As Integer
    Public Property F125 As Integer
    Public Property F250 As Integer
    Public Property F500 As Integer
    Public Property F1000 As Integer
    Public Property F2000 As Integer
    Public Property F4000 As Integer
    Public Property F8000 As Integer
    Public Property VZU As Integer
    Public Property DBA As Integer
    Public Property PESO As Integer
    Public Property PRECIO As Double
    Public Property PG As String
    Public Property ORIGEN As String
    Public Property F63RI As Integer
    Public Property F125RI As Integer
    Public Property F250RI As Integer
    Public Property F500RI As Integer
    Public Property F1000RI As Integer
    Public Property F2000RI As Integer
    Public Property F4000RI As Integer
    Public Property F8000RI As Integer
    ''' <summary>
    ''' After its eight numbered members, each repeated group adds a Db and a Dba member, except
    ''' that RI also has PoRI and POa has neither.
    ''' </summary>
    Public Property DbRI As Integer
    Public Property DbaRI As Integer
    Public Property PoRI As Integer
    Public Property F63str As Integer
    Public Property F125str As Integer
    Public Property F250str As Integer
    Public Property F500str As Integer
    Public Property F1000str As Integer
    Public Property F2000str As Integer
    Public Property F4000str As Integer
    Public Property F8000str As Integer
    Public Property DBstr As Integer
    Public Property DBAstr As Integer
    Public Property F63RC1 As Integer
    Public Property F125RC1 As Integer
    Public Property F250RC1 As Integer
    Public Property F500RC1 As Integer
    Public Property F1000RC1 As Integer
    Public Property F2000RC1 As Integer
    Public Property F4000RC1 As Integer
    Public Property F8000RC1 As Integer
    Public Property DBrc1 As Integer
    Public Property DBArc1 As Integer
    Public Property F63PO As Integer
    Public Property F125PO As Integer
    Public Property F250PO As Integer
    Public Property F500PO As Integer
    Public Property F1000PO As Integer
    Public Property F2000PO As Integer
    Public Property F4000PO As Integer
    Public Property F8000PO As Integer
    Public Property DBpo As Integer
    Public Property DBApo As Integer
    Public Property F63POa As Integer
    Public Property F125POa As Integer
    Public Property F250POa As Integer
    Public Property F500POa As Integer
    Public Property F1000POa As Integer
    Public Property F2000POa As Integer
    Public Property F4000POa As Integer
    Public Property F8000POa As Integer
    ''' <summary>
    ''' MATERIAL through DLLVERSION are the closing text members, and this class sets none of them
    ''' itself.
    ''' </summary>
    Public Property MATERIAL As String
    Public Property BARNIZ As String
    Public Property MARCO As String
    Public Property CODIGO As String
    Public Property TEXTO As String
    Public Property DC_TEXTO As String
    Public Property DLLVERSION As String

End Class
End Namespace
