Imports System.Data
Imports SelroLix.gen
Namespace datos
    ''' <summary>
    ''' Lee los ficheros XML de la familia DISA (modelos, textos, coeficientes y velocidades de
    ''' cada tipo) incluidos en el ensamblado.
    ''' </summary>
    Public Class clsDatosDISA

#Region "ATRIBUTOS"
        ''' <summary>
        ''' One reader per instance, shared by every sacaXML call, including those made through
        ''' subclasses such as D601datosService.
        ''' </summary>
        Protected miXml As New clsXml
#End Region

#Region "METODOS"
        ''' <summary>
        ''' Both resource names come from one base name, so sacaModelos reads
        ''' SelroLix.ModelosDISA.xml with the schema SelroLix.ModelosDISA.xsd. Callers get a Copy of
        ''' what leeXML returns, so changing it leaves that source as it was.
        ''' </summary>
        Protected Function sacaXML(ByVal nombre As String) As DataSet
            Return miXml.leeXML("SelroLix." & nombre & ".xml", "SelroLix." & nombre & ".xsd").Copy
        End Function

        Public Function sacaModelos() As DataSet
            Return sacaXML("ModelosDISA")
        End Function

        ''' <summary>
        ''' Keeps only the rows of the second table whose idioma matches. Single quotes are doubled
        ''' for the Select expression, so O'x gives the filter idioma = 'O''x', and Nothing counts
        ''' as an empty string. Clone copies only the columns, so no match gives an empty table with
        ''' the same schema.
        ''' </summary>
        Public Function sacaTextos(ByVal idioma As String) As DataTable
            Dim tabla As DataTable = sacaXML("TextosDISA").Tables(1)
            Dim dt As DataTable = tabla.Clone
            For Each f As DataRow In tabla.Select(String.Format("idioma = '{0}'", If(idioma, "").Replace("'", "''")))
                dt.ImportRow(f)
            Next
            Return dt
        End Function

        ''' <summary>
        ''' Each Coe and Vel reader loads the resource that carries its own name, such as Coe300 or
        ''' Vel300.
        ''' </summary>
        Public Function sacaCoe300() As DataSet
            Return sacaXML("Coe300")
        End Function
        Public Function sacaCoe601() As DataSet
            Return sacaXML("Coe601")
        End Function
        Public Function sacaCoeH() As DataSet
            Return sacaXML("CoeH")
        End Function
        Public Function sacaCoeB() As DataSet
            Return sacaXML("CoeB")
        End Function
        Public Function sacaCoe360() As DataSet
            Return sacaXML("Coe360")
        End Function
        Public Function sacaCoeW() As DataSet
            Return sacaXML("CoeW")
        End Function

        Public Function sacaVel300() As DataSet
            Return sacaXML("Vel300")
        End Function
        Public Function sacaVel601() As DataSet
            Return sacaXML("Vel601")
        End Function
        Public Function sacaVelH() As DataSet
            Return sacaXML("VelH")
        End Function
        Public Function sacaVelB() As DataSet
            Return sacaXML("VelB")
        End Function
        Public Function sacaVel360() As DataSet
            Return sacaXML("Vel360")
        End Function
        Public Function sacaVelW() As DataSet
            Return sacaXML("VelW")
        End Function
#End Region

    End Class

    ''' <summary>
    ''' Lector de datos de DISA601Service: los mismos ficheros que clsDatosDISA.
    ''' </summary>
    Public Class D601datosService
        Inherits clsDatosDISA
    End Class
End Namespace
