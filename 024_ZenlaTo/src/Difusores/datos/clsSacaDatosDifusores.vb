' Loads a data set from an XML file and its XSD schema, whose names join a prefix chosen by a code
' to a base name fixed at construction.
Imports ZenlaTo.gen

Namespace Difusores.datos

    Public Class clsSacaDatosDifusores

        Protected miXml As New clsXml
        Private mfXml As String
        Private mfXsd As String

        Sub New(file As String)
            ' The base name is trimmed once here, so every later load uses the same suffixes.
            mfXml = file.Trim & ".xml"
            mfXsd = file.Trim & ".xsd"
        End Sub

        Public Function sacaDatos(que As String) As DataSet
            Try
                Dim miSq As String = que
                ' Only "MOD" and "COE" map to fixed prefixes; any other code is used as the prefix
                ' itself.
                Select Case que
                    Case "MOD"
                        miSq = "ZenlaTo.DifusoresModelos"
                    Case "COE"
                        miSq = "ZenlaTo.DifusoresCoe"
                    Case Else
                End Select

                ' Names join prefix and file with no separator, e.g. "MOD" and "x" give
                ' "ZenlaTo.DifusoresModelosx.xml".
                Return miXml.leeXML(miSq & mfXml, miSq & mfXsd).Copy
            Catch ex As Exception
                Throw (ex)
            End Try
        End Function

    End Class

End Namespace
