Imports SoldeVo.gen

Namespace Valvulas
    ''' <summary>
    ''' Reads model or coefficient data from an XML file that is checked against a matching XSD.
    ''' </summary>
    Public Class clsSacaDatosValvulas

        Protected miXml As New clsXml
        Private mfXml As String
        Private mfXsd As String

        ''' <summary>
        ''' Both names are built from the trimmed argument, so the data file and its schema always
        ''' share one base name.
        ''' </summary>
        Public Sub New(ByVal file As String)
            mfXml = file.Trim() & ".xml"
            mfXsd = file.Trim() & ".xsd"
        End Sub

        Public Function sacaDatos(ByVal que As String) As DataSet
            Try
                Dim form As String = que
                ' MOD and COE map to fixed prefixes. Any other value is used as the prefix itself.
                ' For example, with file "Lista" and "MOD", the file read is
                ' "SoldeVo.CompuertasModelosLista.xml".
                If que = "MOD" Then
                    form = "SoldeVo.CompuertasModelos"
                ElseIf que = "COE" Then
                    form = "SoldeVo.CompuertasCoe"
                End If
                ' Copy hands the caller its own DataSet with the same schema and rows.
                sacaDatos = miXml.leeXML(form & mfXml, form & mfXsd).Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function


    End Class
End Namespace
