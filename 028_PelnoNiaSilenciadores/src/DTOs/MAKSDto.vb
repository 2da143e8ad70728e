' Flat copy of one saved row of the generated models table; ClsMAKS.rowToObject fills one instance
' per saved row from the column of the same name.
Namespace DTOs
<Serializable()>
Public Class MAKSDto
#Region "  Propiedades "
    ''' <summary>
    ''' Every property carries XmlAttribute, so XmlSerializer writes each model as a single element
    ''' with all its values as attributes.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property TIPO As String
    ''' <summary>
    ''' Geometry as built by lineasPatron and the height and length loops; ESPACIO is the rounded
    ''' spacing between cells.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property TAMCELDA As Integer
    <Xml.Serialization.XmlAttribute()> Public Property BASE As Integer
    <Xml.Serialization.XmlAttribute()> Public Property NUMCELDAS As Integer
    <Xml.Serialization.XmlAttribute()> Public Property ESPACIO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property ALTURA As Integer
    <Xml.Serialization.XmlAttribute()> Public Property LONGITUD As Integer
    ''' <summary>
    ''' APT is the table Apt at this VS. LWA is the rounded DBA of the area-adjusted flow noise, and
    ''' stays 0 when no noise was calculated.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property APT As Integer
    <Xml.Serialization.XmlAttribute()> Public Property LWA As Integer
    ''' <summary>
    ''' VC is based on the whole face, BASE × ALTURA, and VS on the area between cells; VZU is the
    ''' flow both are derived from.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property VC As Double
    <Xml.Serialization.XmlAttribute()> Public Property VS As Double
    <Xml.Serialization.XmlAttribute()> Public Property VZU As Integer
    ''' <summary>
    ''' Attenuation per band, from the table row or its spacing interpolation.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property F63 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F125 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F250 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F500 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F1000 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F2000 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F4000 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F8000 As Integer
    ''' <summary>
    ''' Equal to DBApo when noise was calculated, otherwise 0.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property DBA As Integer

    ''' <summary>
    ''' PESO comes from ClsMAKS.peso; ClsMAKS leaves PRECIO, PG and ORIGEN at 0 or empty.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property PESO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property PRECIO As Double
    <Xml.Serialization.XmlAttribute()> Public Property PG As String
    <Xml.Serialization.XmlAttribute()> Public Property ORIGEN As String
    ''' <summary>
    ''' Copy of the Inicial spectrum, all zero when no Inicial was given. PoRI holds the Inicial
    ''' spectrum's DBA.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property F63RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F125RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F250RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F500RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F1000RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F2000RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F4000RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F8000RI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DbRI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DbaRI As Integer
    <Xml.Serialization.XmlAttribute()> Public Property PoRI As Integer
    ''' <summary>
    ''' Flow noise per band after the area adjustment; bands at or below 0 are stored as 0.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property F63str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F125str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F250str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F500str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F1000str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F2000str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F4000str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F8000str As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DBstr As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DBAstr As Integer
    ''' <summary>
    ''' Initial level minus attenuation per band, floored at 0; all 0 without an Inicial spectrum.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property F63RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F125RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F250RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F500RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F1000RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F2000RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F4000RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F8000RC1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DBrc1 As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DBArc1 As Integer
    ''' <summary>
    ''' pb10 combination of RC1 and str per band, or a copy of str when there is no Inicial
    ''' spectrum.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property F63PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F125PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F250PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F500PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F1000PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F2000PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F4000PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F8000PO As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DBpo As Integer
    <Xml.Serialization.XmlAttribute()> Public Property DBApo As Integer
    ''' <summary>
    ''' PO plus fixed per-band offsets, filled only when an Inicial spectrum exists.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property F63POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F125POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F250POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F500POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F1000POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F2000POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F4000POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property F8000POa As Integer
    <Xml.Serialization.XmlAttribute()> Public Property MATERIAL As String
    <Xml.Serialization.XmlAttribute()> Public Property PERFIL As String
    ''' <summary>
    ''' Built by CreaCodigo, SacaTexto and sacaTextoDC, the last two from the localized texts loaded
    ''' by Iniciame.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property CODIGO As String
    <Xml.Serialization.XmlAttribute()> Public Property TEXTO As String
    <Xml.Serialization.XmlAttribute()> Public Property DC_TEXTO As String
    ''' <summary>
    ''' Version of the assembly containing ClsMAKS when the row was created.
    ''' </summary>
    <Xml.Serialization.XmlAttribute()> Public Property DLLVERSION As String

#End Region

End Class
End Namespace
