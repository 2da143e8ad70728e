' Each public method asks one shared gen.clsXml instance to read a named XML file checked against
' its XSD. It then hands the caller a Copy of the resulting DataSet rather than the DataSet
' itself.
Imports PelnoNia.Silenciadores
Namespace Global.PelnoNia.datos
    Public Class clsDatosRS
        Protected miXml As gen.clsXml

        Sub New()
            ' Created once per instance and reused by all three loaders. Being Protected, it is
            ' also reachable from derived classes.
            miXml = New gen.clsXml
        End Sub
        Public Function sacaModelos() As DataSet
            Try
                Return miXml.leeXML("PelnoNia.ModelosRS.xml", "PelnoNia.ModelosRS.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        Public Function sacaATAP() As DataSet
            Try
                Return miXml.leeXML("PelnoNia.SilenciadoresRS.xml", "PelnoNia.SilenciadoresRS.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        Public Function sacaRuidoFlujo() As DataSet
            Try
                Return miXml.leeXML("PelnoNia.RuidoFlujoRS.xml", "PelnoNia.RuidoFlujoRS.xsd").Copy
            Catch ex As Exception
                Throw ex
            End Try
        End Function
    End Class
End Namespace
