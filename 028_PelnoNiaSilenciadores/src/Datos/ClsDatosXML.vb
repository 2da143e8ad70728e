' Reads data sets and language-filtered text tables through a shared clsXml reader. Each .xml and
' .xsd name is built from a prefix, plus, for sacaDatos, the suffix fixed by the constructor.
Namespace Datos
Public Class ClsDatosXML
    Protected miXml As New PelnoNia.gen.clsXml
    Private mfXml, mfXsd As String

    ''' <summary>
    ''' The trimmed name gets both extensions and later follows a table prefix: " Cat" gives
    ''' PelnoNia.RuidoFlujoCat.xml.
    ''' </summary>
    Public Sub New(ByVal file As String)
        mfXml = file.Trim + ".xml" : mfXsd = file.Trim + ".xsd" : End Sub

    Public Function sacaDatos(ByVal que As String) As DataSet
        Try
            Dim tabla As String = que
            ' RF, AT and MOD map to fixed prefixes, and any other code is used as the prefix
            ' itself, so MOD with the suffix Cat reads PelnoNia.ModelosCat.xml.
            If que = "RF" Then
                tabla = "PelnoNia.RuidoFlujo"
            ElseIf que = "AT" Then
                tabla = "PelnoNia.Atenuacion"
            ElseIf que = "MOD" Then
                tabla = "PelnoNia.Modelos" : End If
            sacaDatos = miXml.leeXML(tabla & mfXml, tabla & mfXsd).Copy
        Catch ex As Exception
            Throw ex : End Try : End Function

    Public Function sacaTextos(ByVal file As String, ByVal idioma As String) As DataTable
        Try
            ' The text file is read twice, first to clone the empty layout of its second table and
            ' then to pick that table's rows whose idioma matches, so the file needs at least two
            ' tables.
            Dim coleccion As DataTable = miXml.leeXML(String.Format("PelnoNia.Textos{0}.xml", file), String.Format("PelnoNia.Textos{0}.xsd", file)).Tables(1).Clone
            Dim rows() As DataRow = miXml.leeXML(String.Format("PelnoNia.Textos{0}.xml", file), String.Format("PelnoNia.Textos{0}.xsd", file)).Tables(1).Select(String.Format("idioma = '{0}'", idioma))
            For Each row As DataRow In rows : coleccion.ImportRow(row) : Next row
            sacaTextos = coleccion
        Catch ex As Exception
            Throw ex : End Try : End Function
End Class
End Namespace
