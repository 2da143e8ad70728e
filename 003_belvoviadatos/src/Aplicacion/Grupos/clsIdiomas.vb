Imports System.Data

Namespace Aplicacion.Grupos

''' <summary>
''' The texts of one language for one part of the program: "menu", "TEXTO" (messages) or the name
''' of a form. obj is the code or control name (the primary key), texto the text, ttip the tooltip.
''' </summary>
Public Class clsIdiomas
    Inherits clsGrupo

    Public Sub New(idioma As String, parte As String)
        MyBase.New()
        carga("SELECT obj, texto, ttip FROM tbl_Idiomas WHERE idioma = ? AND parte = ?", "IDIOMAS", False, idioma, parte)
        objDataSet.Tables(0).PrimaryKey = New DataColumn() {objDataSet.Tables(0).Columns("obj")}
    End Sub

    Protected Overrides Function getObjeto(fila As DataRow) As Object
        Dim objeto As New Model.ProgramaIdioma
        objeto.Texto = fila("texto").ToString
        objeto.Ttip = fila("ttip").ToString
        Return objeto
    End Function

End Class
End Namespace
