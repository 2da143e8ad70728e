' Loads grid data from embedded XML resources. The constructor fixes the .xml and .xsd suffixes,
' and sacaDatos prefixes them with a resource name chosen by a code and returns a copy of the
' DataSet.
Imports System.Xml
Imports System.IO
Namespace datos
'' Clase con los datos necesarios para el cálculo de las rejillas
''
Public Class DatosRejillas

    Protected miXml As New GalvaVia.gen.Xml
    Private mfXml As String
    Private mfXsd As String

    Public Sub New(file As String)
        Me.mfXml = file.Trim & ".xml"
        Me.mfXsd = file.Trim & ".xsd"
    End Sub



    Public Function sacaDatos(que As String) As DataSet

        Dim mxsd As String

        Try

            mxsd = que
            ' MOD and COE map to fixed prefixes; any other code is used as the prefix itself.
            If que = "MOD" Then
                mxsd = "GalvaVia.RejillasModelos"

            ElseIf que = "COE" Then
                mxsd = "GalvaVia.RejillasCoe"
            End If

            Return miXml.leeXML(mxsd & mfXml, mxsd & mfXsd).Copy()


        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class
End Namespace
