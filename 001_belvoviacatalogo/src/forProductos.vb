' Loads the texts for a language into a DataTable and looks up one text by code, turning each
' "[*]" marker in it into a line break.
Option Compare Text

Imports belvovia.catalogo.clases
Imports belvovia.catalogo.calculo
Imports belvovia.datos.Aplicacion.Grupos

Partial Friend Module forProductos

    Private objError As New datos.Excepcion.clsError
    Private miDic As New clsDicio
    Private calGen As New clsGeneral

    Public Function cargaTextos(idioma As String) As DataTable
        Dim objIdiomas As clsGrupo = New clsIdiomas(idioma, "texto")
        Return objIdiomas.getListadoDT
    End Function
    Public Function SacaError(ByVal codigo As String, ByVal tablaOBJ As DataTable) As String
        Dim retorno As String = ""
        ' Rows.Find needs a primary key on the table and matches the trimmed code against it; a
        ' missing row or null text leaves an empty string.
        Dim drRes As DataRow = tablaOBJ.Rows.Find(codigo.Trim)
        If drRes IsNot Nothing Then
            If Not IsDBNull(drRes.Item("texto")) Then
                retorno = drRes.Item("texto")
            End If
        End If
        ' Pieces are rejoined with CR LF between them but not after the last, so "a[*]b" becomes
        ' two lines.
        Dim sep() As String = Split(retorno, "[*]")
        Dim res As String = ""
        Dim pos As Integer = 0
        For Each sub1 In sep
            If pos < sep.Length - 1 Then
                res = res & sub1 & Chr(13) & Chr(10)
            Else
                res = res & sub1
            End If
            pos += 1
        Next
        retorno = res
        Return retorno
    End Function
End Module
